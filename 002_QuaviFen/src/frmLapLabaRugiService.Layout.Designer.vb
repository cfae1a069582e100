Partial Class frmLapLabaRugiService
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.cboHargaNol = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl22 = New DevExpress.XtraEditors.LabelControl()
        Me.txtRef_s = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl21 = New DevExpress.XtraEditors.LabelControl()
        Me.cboTipeKertas = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.CheckEdit3 = New DevExpress.XtraEditors.CheckEdit()
        Me.txtPN_s = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl()
        Me.txtPN_d = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.cboDetil = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.CheckEdit2 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit1 = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.txtFaktur_s = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.txtFaktur_d = New DevExpress.XtraEditors.ButtonEdit()
        Me.rgTotal = New DevExpress.XtraEditors.RadioGroup()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.chkKecuali = New DevExpress.XtraEditors.CheckEdit()
        Me.txtRef = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaKel = New DevExpress.XtraEditors.TextEdit()
        Me.txtNamaPelanggan_s = New DevExpress.XtraEditors.TextEdit()
        Me.txtNamaPelanggan_d = New DevExpress.XtraEditors.TextEdit()
        Me.txtPelanggan_d = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNamaSalesman = New DevExpress.XtraEditors.TextEdit()
        Me.cboSN = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.txtPN = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtPelanggan_s = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNamaBarang = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.txtKodeBarang = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtToko = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.lblToko = New DevExpress.XtraEditors.LabelControl()
        Me.txtKlpBarang = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNamaToko = New DevExpress.XtraEditors.TextEdit()
        Me.txtNamaGD = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.txtGD = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.dtTgl_s = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.dtTgl_d = New DevExpress.XtraEditors.DateEdit()
        Me.txtSalesman = New DevExpress.XtraEditors.ButtonEdit()
        Me.cboTipe = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.cboHargaNol.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRef_s.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboTipeKertas.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPN_s.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPN_d.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboDetil.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFaktur_s.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFaktur_d.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rgTotal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkKecuali.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRef.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaKel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaPelanggan_s.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaPelanggan_d.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPelanggan_d.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaSalesman.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboSN.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPN.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPelanggan_s.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaBarang.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKodeBarang.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtToko.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKlpBarang.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaToko.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaGD.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGD.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl_s.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl_s.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl_d.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl_d.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSalesman.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboTipe.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.GroupControl1.Size = New System.Drawing.Size(989, 495)
        Me.GroupControl1.TabIndex = 1
        Me.GroupControl1.Text = "Laporan Laba/Rugi Service"
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.cboHargaNol)
        Me.PanelControl2.Controls.Add(Me.LabelControl22)
        Me.PanelControl2.Controls.Add(Me.txtRef_s)
        Me.PanelControl2.Controls.Add(Me.LabelControl21)
        Me.PanelControl2.Controls.Add(Me.cboTipeKertas)
        Me.PanelControl2.Controls.Add(Me.CheckEdit3)
        Me.PanelControl2.Controls.Add(Me.txtPN_s)
        Me.PanelControl2.Controls.Add(Me.LabelControl18)
        Me.PanelControl2.Controls.Add(Me.LabelControl19)
        Me.PanelControl2.Controls.Add(Me.txtPN_d)
        Me.PanelControl2.Controls.Add(Me.LabelControl16)
        Me.PanelControl2.Controls.Add(Me.LabelControl17)
        Me.PanelControl2.Controls.Add(Me.cboDetil)
        Me.PanelControl2.Controls.Add(Me.CheckEdit2)
        Me.PanelControl2.Controls.Add(Me.CheckEdit1)
        Me.PanelControl2.Controls.Add(Me.LabelControl14)
        Me.PanelControl2.Controls.Add(Me.txtFaktur_s)
        Me.PanelControl2.Controls.Add(Me.LabelControl15)
        Me.PanelControl2.Controls.Add(Me.txtFaktur_d)
        Me.PanelControl2.Controls.Add(Me.rgTotal)
        Me.PanelControl2.Controls.Add(Me.LabelControl12)
        Me.PanelControl2.Controls.Add(Me.chkKecuali)
        Me.PanelControl2.Controls.Add(Me.txtRef)
        Me.PanelControl2.Controls.Add(Me.LabelControl13)
        Me.PanelControl2.Controls.Add(Me.txtNamaKel)
        Me.PanelControl2.Controls.Add(Me.txtNamaPelanggan_s)
        Me.PanelControl2.Controls.Add(Me.txtNamaPelanggan_d)
        Me.PanelControl2.Controls.Add(Me.txtPelanggan_d)
        Me.PanelControl2.Controls.Add(Me.txtNamaSalesman)
        Me.PanelControl2.Controls.Add(Me.cboSN)
        Me.PanelControl2.Controls.Add(Me.LabelControl2)
        Me.PanelControl2.Controls.Add(Me.LabelControl4)
        Me.PanelControl2.Controls.Add(Me.txtPN)
        Me.PanelControl2.Controls.Add(Me.txtPelanggan_s)
        Me.PanelControl2.Controls.Add(Me.txtNamaBarang)
        Me.PanelControl2.Controls.Add(Me.LabelControl3)
        Me.PanelControl2.Controls.Add(Me.LabelControl10)
        Me.PanelControl2.Controls.Add(Me.LabelControl9)
        Me.PanelControl2.Controls.Add(Me.txtKodeBarang)
        Me.PanelControl2.Controls.Add(Me.txtToko)
        Me.PanelControl2.Controls.Add(Me.LabelControl11)
        Me.PanelControl2.Controls.Add(Me.lblToko)
        Me.PanelControl2.Controls.Add(Me.txtKlpBarang)
        Me.PanelControl2.Controls.Add(Me.txtNamaToko)
        Me.PanelControl2.Controls.Add(Me.txtNamaGD)
        Me.PanelControl2.Controls.Add(Me.LabelControl5)
        Me.PanelControl2.Controls.Add(Me.txtGD)
        Me.PanelControl2.Controls.Add(Me.LabelControl6)
        Me.PanelControl2.Controls.Add(Me.LabelControl8)
        Me.PanelControl2.Controls.Add(Me.dtTgl_s)
        Me.PanelControl2.Controls.Add(Me.LabelControl7)
        Me.PanelControl2.Controls.Add(Me.dtTgl_d)
        Me.PanelControl2.Controls.Add(Me.txtSalesman)
        Me.PanelControl2.Controls.Add(Me.cboTipe)
        Me.PanelControl2.Controls.Add(Me.LabelControl1)
        Me.PanelControl2.Location = New System.Drawing.Point(12, 30)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(746, 370)
        Me.PanelControl2.TabIndex = 0
        '
        'cboHargaNol
        '
        Me.cboHargaNol.EditValue = "1. Tidak"
        Me.cboHargaNol.Location = New System.Drawing.Point(114, 343)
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
        Me.cboHargaNol.TabIndex = 166
        '
        'LabelControl22
        '
        Me.LabelControl22.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl22.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl22.Location = New System.Drawing.Point(14, 345)
        Me.LabelControl22.Name = "LabelControl22"
        Me.LabelControl22.Size = New System.Drawing.Size(51, 14)
        Me.LabelControl22.TabIndex = 167
        Me.LabelControl22.Text = "HPP Nol :"
        '
        'txtRef_s
        '
        Me.txtRef_s.Location = New System.Drawing.Point(333, 224)
        Me.txtRef_s.Name = "txtRef_s"
        Me.txtRef_s.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRef_s.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtRef_s.Properties.Appearance.Options.UseFont = True
        Me.txtRef_s.Properties.Appearance.Options.UseForeColor = True
        Me.txtRef_s.Properties.MaxLength = 20
        Me.txtRef_s.Size = New System.Drawing.Size(181, 20)
        Me.txtRef_s.TabIndex = 15
        Me.txtRef_s.TabStop = False
        '
        'LabelControl21
        '
        Me.LabelControl21.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl21.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl21.Location = New System.Drawing.Point(305, 226)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Size = New System.Drawing.Size(17, 14)
        Me.LabelControl21.TabIndex = 165
        Me.LabelControl21.Text = "s/d"
        '
        'cboTipeKertas
        '
        Me.cboTipeKertas.EditValue = CType(0, Short)
        Me.cboTipeKertas.Location = New System.Drawing.Point(214, 319)
        Me.cboTipeKertas.Name = "cboTipeKertas"
        Me.cboTipeKertas.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTipeKertas.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cboTipeKertas.Properties.Appearance.Options.UseFont = True
        Me.cboTipeKertas.Properties.Appearance.Options.UseForeColor = True
        Me.cboTipeKertas.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboTipeKertas.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Potrait", CType(0, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Landscape", CType(1, Short), -1)})
        Me.cboTipeKertas.Size = New System.Drawing.Size(134, 20)
        Me.cboTipeKertas.TabIndex = 20
        '
        'CheckEdit3
        '
        Me.CheckEdit3.Location = New System.Drawing.Point(112, 296)
        Me.CheckEdit3.Name = "CheckEdit3"
        Me.CheckEdit3.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit3.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit3.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit3.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit3.Properties.Caption = "Tampilkan hanya laba/rugi yang minus"
        Me.CheckEdit3.Size = New System.Drawing.Size(321, 19)
        Me.CheckEdit3.TabIndex = 18
        '
        'txtPN_s
        '
        Me.txtPN_s.EditValue = ""
        Me.txtPN_s.Location = New System.Drawing.Point(333, 152)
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
        'LabelControl18
        '
        Me.LabelControl18.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl18.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl18.Location = New System.Drawing.Point(305, 155)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(17, 14)
        Me.LabelControl18.TabIndex = 160
        Me.LabelControl18.Text = "s/d"
        '
        'LabelControl19
        '
        Me.LabelControl19.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl19.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl19.Location = New System.Drawing.Point(14, 154)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(28, 14)
        Me.LabelControl19.TabIndex = 159
        Me.LabelControl19.Text = "P/N :"
        '
        'txtPN_d
        '
        Me.txtPN_d.EditValue = ""
        Me.txtPN_d.Location = New System.Drawing.Point(114, 152)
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
        'LabelControl16
        '
        Me.LabelControl16.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl16.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl16.Location = New System.Drawing.Point(14, 321)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(59, 14)
        Me.LabelControl16.TabIndex = 155
        Me.LabelControl16.Text = "Print Detail"
        '
        'LabelControl17
        '
        Me.LabelControl17.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl17.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl17.Location = New System.Drawing.Point(77, 321)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl17.TabIndex = 156
        Me.LabelControl17.Text = ":"
        '
        'cboDetil
        '
        Me.cboDetil.EditValue = CType(0, Short)
        Me.cboDetil.Location = New System.Drawing.Point(114, 319)
        Me.cboDetil.Name = "cboDetil"
        Me.cboDetil.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDetil.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cboDetil.Properties.Appearance.Options.UseFont = True
        Me.cboDetil.Properties.Appearance.Options.UseForeColor = True
        Me.cboDetil.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboDetil.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Ya", CType(0, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Tidak", CType(1, Short), -1)})
        Me.cboDetil.Size = New System.Drawing.Size(94, 20)
        Me.cboDetil.TabIndex = 19
        '
        'CheckEdit2
        '
        Me.CheckEdit2.Location = New System.Drawing.Point(112, 272)
        Me.CheckEdit2.Name = "CheckEdit2"
        Me.CheckEdit2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit2.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit2.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit2.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit2.Properties.Caption = "Dengan Biaya-biaya (Kas Keluar)"
        Me.CheckEdit2.Size = New System.Drawing.Size(321, 19)
        Me.CheckEdit2.TabIndex = 17
        '
        'CheckEdit1
        '
        Me.CheckEdit1.Location = New System.Drawing.Point(112, 248)
        Me.CheckEdit1.Name = "CheckEdit1"
        Me.CheckEdit1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit1.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit1.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit1.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit1.Properties.Caption = "Dengan Pendapatan (Kas Masuk)"
        Me.CheckEdit1.Size = New System.Drawing.Size(321, 19)
        Me.CheckEdit1.TabIndex = 16
        '
        'LabelControl14
        '
        Me.LabelControl14.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl14.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl14.Location = New System.Drawing.Point(305, 107)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(17, 14)
        Me.LabelControl14.TabIndex = 131
        Me.LabelControl14.Text = "s/d"
        '
        'txtFaktur_s
        '
        Me.txtFaktur_s.EditValue = ""
        Me.txtFaktur_s.Location = New System.Drawing.Point(333, 104)
        Me.txtFaktur_s.Name = "txtFaktur_s"
        Me.txtFaktur_s.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFaktur_s.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtFaktur_s.Properties.Appearance.Options.UseFont = True
        Me.txtFaktur_s.Properties.Appearance.Options.UseForeColor = True
        Me.txtFaktur_s.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtFaktur_s.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFaktur_s.Properties.MaxLength = 5
        Me.txtFaktur_s.Size = New System.Drawing.Size(181, 20)
        Me.txtFaktur_s.TabIndex = 5
        '
        'LabelControl15
        '
        Me.LabelControl15.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl15.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl15.Location = New System.Drawing.Point(14, 106)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(65, 14)
        Me.LabelControl15.TabIndex = 130
        Me.LabelControl15.Text = "No. Faktur :"
        '
        'txtFaktur_d
        '
        Me.txtFaktur_d.EditValue = ""
        Me.txtFaktur_d.Location = New System.Drawing.Point(114, 104)
        Me.txtFaktur_d.Name = "txtFaktur_d"
        Me.txtFaktur_d.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFaktur_d.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtFaktur_d.Properties.Appearance.Options.UseFont = True
        Me.txtFaktur_d.Properties.Appearance.Options.UseForeColor = True
        Me.txtFaktur_d.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtFaktur_d.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFaktur_d.Properties.MaxLength = 5
        Me.txtFaktur_d.Size = New System.Drawing.Size(181, 20)
        Me.txtFaktur_d.TabIndex = 4
        '
        'rgTotal
        '
        Me.rgTotal.EditValue = CType(0, Short)
        Me.rgTotal.Location = New System.Drawing.Point(520, 33)
        Me.rgTotal.Name = "rgTotal"
        Me.rgTotal.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rgTotal.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.rgTotal.Properties.Appearance.Options.UseFont = True
        Me.rgTotal.Properties.Appearance.Options.UseForeColor = True
        Me.rgTotal.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(0, Short), "Per Pelanggan"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(1, Short), "Per Kelompok"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(2, Short), "Per Salesman"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(3, Short), "Per Faktur"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(4, Short), "Per Ref"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(5, Short), "Per Tanggal")})
        Me.rgTotal.Size = New System.Drawing.Size(212, 150)
        Me.rgTotal.TabIndex = 15
        '
        'LabelControl12
        '
        Me.LabelControl12.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl12.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl12.Location = New System.Drawing.Point(520, 10)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(80, 14)
        Me.LabelControl12.TabIndex = 126
        Me.LabelControl12.Text = "Index / Total :"
        '
        'chkKecuali
        '
        Me.chkKecuali.Location = New System.Drawing.Point(518, 224)
        Me.chkKecuali.Name = "chkKecuali"
        Me.chkKecuali.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkKecuali.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.chkKecuali.Properties.Appearance.Options.UseFont = True
        Me.chkKecuali.Properties.Appearance.Options.UseForeColor = True
        Me.chkKecuali.Properties.Caption = "Kecuali"
        Me.chkKecuali.Size = New System.Drawing.Size(81, 19)
        Me.chkKecuali.TabIndex = 125
        '
        'txtRef
        '
        Me.txtRef.Location = New System.Drawing.Point(114, 224)
        Me.txtRef.Name = "txtRef"
        Me.txtRef.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRef.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtRef.Properties.Appearance.Options.UseFont = True
        Me.txtRef.Properties.Appearance.Options.UseForeColor = True
        Me.txtRef.Properties.MaxLength = 20
        Me.txtRef.Size = New System.Drawing.Size(181, 20)
        Me.txtRef.TabIndex = 14
        Me.txtRef.TabStop = False
        '
        'LabelControl13
        '
        Me.LabelControl13.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl13.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl13.Location = New System.Drawing.Point(14, 227)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(26, 14)
        Me.LabelControl13.TabIndex = 123
        Me.LabelControl13.Text = "Ref :"
        '
        'txtNamaKel
        '
        Me.txtNamaKel.Location = New System.Drawing.Point(214, 176)
        Me.txtNamaKel.Name = "txtNamaKel"
        Me.txtNamaKel.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaKel.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaKel.Properties.Appearance.Options.UseFont = True
        Me.txtNamaKel.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaKel.Properties.ReadOnly = True
        Me.txtNamaKel.Size = New System.Drawing.Size(300, 20)
        Me.txtNamaKel.TabIndex = 74
        '
        'txtNamaPelanggan_s
        '
        Me.txtNamaPelanggan_s.Location = New System.Drawing.Point(229, 32)
        Me.txtNamaPelanggan_s.Name = "txtNamaPelanggan_s"
        Me.txtNamaPelanggan_s.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaPelanggan_s.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaPelanggan_s.Properties.Appearance.Options.UseFont = True
        Me.txtNamaPelanggan_s.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaPelanggan_s.Properties.ReadOnly = True
        Me.txtNamaPelanggan_s.Size = New System.Drawing.Size(285, 20)
        Me.txtNamaPelanggan_s.TabIndex = 71
        '
        'txtNamaPelanggan_d
        '
        Me.txtNamaPelanggan_d.Location = New System.Drawing.Point(229, 8)
        Me.txtNamaPelanggan_d.Name = "txtNamaPelanggan_d"
        Me.txtNamaPelanggan_d.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaPelanggan_d.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaPelanggan_d.Properties.Appearance.Options.UseFont = True
        Me.txtNamaPelanggan_d.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaPelanggan_d.Properties.ReadOnly = True
        Me.txtNamaPelanggan_d.Size = New System.Drawing.Size(285, 20)
        Me.txtNamaPelanggan_d.TabIndex = 70
        '
        'txtPelanggan_d
        '
        Me.txtPelanggan_d.EditValue = ""
        Me.txtPelanggan_d.Location = New System.Drawing.Point(114, 8)
        Me.txtPelanggan_d.Name = "txtPelanggan_d"
        Me.txtPelanggan_d.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPelanggan_d.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtPelanggan_d.Properties.Appearance.Options.UseFont = True
        Me.txtPelanggan_d.Properties.Appearance.Options.UseForeColor = True
        Me.txtPelanggan_d.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtPelanggan_d.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPelanggan_d.Properties.MaxLength = 5
        Me.txtPelanggan_d.Size = New System.Drawing.Size(109, 20)
        Me.txtPelanggan_d.TabIndex = 0
        '
        'txtNamaSalesman
        '
        Me.txtNamaSalesman.Location = New System.Drawing.Point(229, 56)
        Me.txtNamaSalesman.Name = "txtNamaSalesman"
        Me.txtNamaSalesman.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaSalesman.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaSalesman.Properties.Appearance.Options.UseFont = True
        Me.txtNamaSalesman.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaSalesman.Properties.ReadOnly = True
        Me.txtNamaSalesman.Size = New System.Drawing.Size(285, 20)
        Me.txtNamaSalesman.TabIndex = 60
        '
        'cboSN
        '
        Me.cboSN.EditValue = "1. Tidak"
        Me.cboSN.Location = New System.Drawing.Point(646, 295)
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
        Me.cboSN.TabIndex = 12
        Me.cboSN.Visible = False
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl2.Location = New System.Drawing.Point(526, 201)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(28, 14)
        Me.LabelControl2.TabIndex = 59
        Me.LabelControl2.Text = "P/N :"
        Me.LabelControl2.Visible = False
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl4.Location = New System.Drawing.Point(14, 10)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(64, 14)
        Me.LabelControl4.TabIndex = 11
        Me.LabelControl4.Text = "Pelanggan :"
        '
        'txtPN
        '
        Me.txtPN.EditValue = ""
        Me.txtPN.Location = New System.Drawing.Point(646, 198)
        Me.txtPN.Name = "txtPN"
        Me.txtPN.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPN.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtPN.Properties.Appearance.Options.UseFont = True
        Me.txtPN.Properties.Appearance.Options.UseForeColor = True
        Me.txtPN.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtPN.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPN.Properties.MaxLength = 20
        Me.txtPN.Size = New System.Drawing.Size(181, 20)
        Me.txtPN.TabIndex = 8
        Me.txtPN.Visible = False
        '
        'txtPelanggan_s
        '
        Me.txtPelanggan_s.EditValue = ""
        Me.txtPelanggan_s.Location = New System.Drawing.Point(114, 32)
        Me.txtPelanggan_s.Name = "txtPelanggan_s"
        Me.txtPelanggan_s.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPelanggan_s.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtPelanggan_s.Properties.Appearance.Options.UseFont = True
        Me.txtPelanggan_s.Properties.Appearance.Options.UseForeColor = True
        Me.txtPelanggan_s.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtPelanggan_s.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPelanggan_s.Properties.MaxLength = 5
        Me.txtPelanggan_s.Size = New System.Drawing.Size(109, 20)
        Me.txtPelanggan_s.TabIndex = 1
        '
        'txtNamaBarang
        '
        Me.txtNamaBarang.Location = New System.Drawing.Point(214, 200)
        Me.txtNamaBarang.Name = "txtNamaBarang"
        Me.txtNamaBarang.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaBarang.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaBarang.Properties.Appearance.Options.UseFont = True
        Me.txtNamaBarang.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaBarang.Properties.ReadOnly = True
        Me.txtNamaBarang.Size = New System.Drawing.Size(300, 20)
        Me.txtNamaBarang.TabIndex = 58
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl3.Location = New System.Drawing.Point(14, 34)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(85, 14)
        Me.LabelControl3.TabIndex = 15
        Me.LabelControl3.Text = "s/d Pelanggan :"
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl10.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl10.Location = New System.Drawing.Point(14, 202)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(77, 14)
        Me.LabelControl10.TabIndex = 57
        Me.LabelControl10.Text = "Kode Barang :"
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl9.Location = New System.Drawing.Point(546, 297)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(28, 14)
        Me.LabelControl9.TabIndex = 27
        Me.LabelControl9.Text = "S/N :"
        Me.LabelControl9.Visible = False
        '
        'txtKodeBarang
        '
        Me.txtKodeBarang.EditValue = ""
        Me.txtKodeBarang.Location = New System.Drawing.Point(114, 200)
        Me.txtKodeBarang.Name = "txtKodeBarang"
        Me.txtKodeBarang.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKodeBarang.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtKodeBarang.Properties.Appearance.Options.UseFont = True
        Me.txtKodeBarang.Properties.Appearance.Options.UseForeColor = True
        Me.txtKodeBarang.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtKodeBarang.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtKodeBarang.Properties.MaxLength = 5
        Me.txtKodeBarang.Size = New System.Drawing.Size(94, 20)
        Me.txtKodeBarang.TabIndex = 11
        '
        'txtToko
        '
        Me.txtToko.Location = New System.Drawing.Point(414, 319)
        Me.txtToko.Name = "txtToko"
        Me.txtToko.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtToko.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtToko.Properties.Appearance.Options.UseFont = True
        Me.txtToko.Properties.Appearance.Options.UseForeColor = True
        Me.txtToko.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtToko.Properties.MaxLength = 20
        Me.txtToko.Size = New System.Drawing.Size(51, 20)
        Me.txtToko.TabIndex = 21
        '
        'LabelControl11
        '
        Me.LabelControl11.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl11.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl11.Location = New System.Drawing.Point(14, 178)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(69, 14)
        Me.LabelControl11.TabIndex = 56
        Me.LabelControl11.Text = "Klp. Barang :"
        '
        'lblToko
        '
        Me.lblToko.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblToko.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblToko.Location = New System.Drawing.Point(363, 322)
        Me.lblToko.Name = "lblToko"
        Me.lblToko.Size = New System.Drawing.Size(36, 14)
        Me.lblToko.TabIndex = 30
        Me.lblToko.Text = "Toko :"
        '
        'txtKlpBarang
        '
        Me.txtKlpBarang.EditValue = ""
        Me.txtKlpBarang.Location = New System.Drawing.Point(114, 176)
        Me.txtKlpBarang.Name = "txtKlpBarang"
        Me.txtKlpBarang.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKlpBarang.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtKlpBarang.Properties.Appearance.Options.UseFont = True
        Me.txtKlpBarang.Properties.Appearance.Options.UseForeColor = True
        Me.txtKlpBarang.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtKlpBarang.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtKlpBarang.Properties.MaxLength = 5
        Me.txtKlpBarang.Size = New System.Drawing.Size(94, 20)
        Me.txtKlpBarang.TabIndex = 10
        '
        'txtNamaToko
        '
        Me.txtNamaToko.Location = New System.Drawing.Point(471, 319)
        Me.txtNamaToko.Name = "txtNamaToko"
        Me.txtNamaToko.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaToko.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaToko.Properties.Appearance.Options.UseFont = True
        Me.txtNamaToko.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaToko.Properties.MaxLength = 20
        Me.txtNamaToko.Properties.ReadOnly = True
        Me.txtNamaToko.Size = New System.Drawing.Size(273, 20)
        Me.txtNamaToko.TabIndex = 31
        '
        'txtNamaGD
        '
        Me.txtNamaGD.Location = New System.Drawing.Point(171, 80)
        Me.txtNamaGD.Name = "txtNamaGD"
        Me.txtNamaGD.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaGD.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaGD.Properties.Appearance.Options.UseFont = True
        Me.txtNamaGD.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaGD.Properties.ReadOnly = True
        Me.txtNamaGD.Size = New System.Drawing.Size(343, 20)
        Me.txtNamaGD.TabIndex = 40
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl5.Location = New System.Drawing.Point(305, 131)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(17, 14)
        Me.LabelControl5.TabIndex = 21
        Me.LabelControl5.Text = "s/d"
        '
        'txtGD
        '
        Me.txtGD.Location = New System.Drawing.Point(114, 80)
        Me.txtGD.Name = "txtGD"
        Me.txtGD.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGD.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtGD.Properties.Appearance.Options.UseFont = True
        Me.txtGD.Properties.Appearance.Options.UseForeColor = True
        Me.txtGD.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtGD.Properties.MaxLength = 2
        Me.txtGD.Size = New System.Drawing.Size(51, 20)
        Me.txtGD.TabIndex = 3
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl6.Location = New System.Drawing.Point(14, 128)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(51, 14)
        Me.LabelControl6.TabIndex = 19
        Me.LabelControl6.Text = "Tanggal :"
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl8.Location = New System.Drawing.Point(14, 82)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(50, 14)
        Me.LabelControl8.TabIndex = 39
        Me.LabelControl8.Text = "Gudang :"
        '
        'dtTgl_s
        '
        Me.dtTgl_s.EditValue = ""
        Me.dtTgl_s.Location = New System.Drawing.Point(333, 128)
        Me.dtTgl_s.Name = "dtTgl_s"
        Me.dtTgl_s.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtTgl_s.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.dtTgl_s.Properties.Appearance.Options.UseFont = True
        Me.dtTgl_s.Properties.Appearance.Options.UseForeColor = True
        Me.dtTgl_s.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtTgl_s.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.dtTgl_s.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.dtTgl_s.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtTgl_s.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.dtTgl_s.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtTgl_s.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.Strong
        Me.dtTgl_s.Properties.Mask.BeepOnError = True
        Me.dtTgl_s.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.dtTgl_s.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dtTgl_s.Properties.MaxLength = 30
        Me.dtTgl_s.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtTgl_s.Size = New System.Drawing.Size(181, 20)
        Me.dtTgl_s.TabIndex = 7
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl7.Location = New System.Drawing.Point(14, 58)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(58, 14)
        Me.LabelControl7.TabIndex = 37
        Me.LabelControl7.Text = "Salesman :"
        '
        'dtTgl_d
        '
        Me.dtTgl_d.EditValue = ""
        Me.dtTgl_d.Location = New System.Drawing.Point(114, 128)
        Me.dtTgl_d.Name = "dtTgl_d"
        Me.dtTgl_d.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtTgl_d.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.dtTgl_d.Properties.Appearance.Options.UseFont = True
        Me.dtTgl_d.Properties.Appearance.Options.UseForeColor = True
        Me.dtTgl_d.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtTgl_d.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.dtTgl_d.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.dtTgl_d.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtTgl_d.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.dtTgl_d.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtTgl_d.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.Strong
        Me.dtTgl_d.Properties.Mask.BeepOnError = True
        Me.dtTgl_d.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.dtTgl_d.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dtTgl_d.Properties.MaxLength = 30
        Me.dtTgl_d.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtTgl_d.Size = New System.Drawing.Size(181, 20)
        Me.dtTgl_d.TabIndex = 6
        '
        'txtSalesman
        '
        Me.txtSalesman.EditValue = ""
        Me.txtSalesman.Location = New System.Drawing.Point(114, 56)
        Me.txtSalesman.Name = "txtSalesman"
        Me.txtSalesman.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSalesman.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtSalesman.Properties.Appearance.Options.UseFont = True
        Me.txtSalesman.Properties.Appearance.Options.UseForeColor = True
        Me.txtSalesman.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtSalesman.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSalesman.Properties.MaxLength = 5
        Me.txtSalesman.Size = New System.Drawing.Size(109, 20)
        Me.txtSalesman.TabIndex = 2
        '
        'cboTipe
        '
        Me.cboTipe.EditValue = "1. Text"
        Me.cboTipe.Location = New System.Drawing.Point(646, 226)
        Me.cboTipe.Name = "cboTipe"
        Me.cboTipe.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTipe.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cboTipe.Properties.Appearance.Options.UseFont = True
        Me.cboTipe.Properties.Appearance.Options.UseForeColor = True
        Me.cboTipe.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboTipe.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cboTipe.Properties.DisplayFormat.FormatString = "d"
        Me.cboTipe.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.cboTipe.Properties.EditFormat.FormatString = "d"
        Me.cboTipe.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.cboTipe.Properties.Items.AddRange(New Object() {"1. Text", "2. Graphics Chart"})
        Me.cboTipe.Properties.MaxLength = 5
        Me.cboTipe.Size = New System.Drawing.Size(181, 20)
        Me.cboTipe.TabIndex = 12
        Me.cboTipe.Visible = False
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl1.Location = New System.Drawing.Point(605, 251)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(32, 14)
        Me.LabelControl1.TabIndex = 33
        Me.LabelControl1.Text = "Tipe :"
        Me.LabelControl1.Visible = False
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.SimpleButton2)
        Me.PanelControl1.Controls.Add(Me.SimpleButton1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl1.Location = New System.Drawing.Point(2, 453)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(985, 40)
        Me.PanelControl1.TabIndex = 0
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
        'frmLapLabaRugiService
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(989, 495)
        Me.Controls.Add(Me.GroupControl1)
        Me.KeyPreview = True
        Me.Name = "frmLapLabaRugiService"
        Me.Text = "Laporan Laba/Rugi Service"
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.PanelControl2.PerformLayout()
        CType(Me.cboHargaNol.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRef_s.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboTipeKertas.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPN_s.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPN_d.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboDetil.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFaktur_s.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFaktur_d.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rgTotal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkKecuali.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRef.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaKel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaPelanggan_s.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaPelanggan_d.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPelanggan_d.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaSalesman.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboSN.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPN.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPelanggan_s.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaBarang.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKodeBarang.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtToko.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKlpBarang.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaToko.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaGD.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGD.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl_s.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl_s.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl_d.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl_d.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSalesman.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboTipe.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
