Partial Class frmServiceInput
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.txtKet = New DevExpress.XtraEditors.TextEdit()
        Me.txtLain2 = New DevExpress.XtraEditors.TextEdit()
        Me.CheckEdit13 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit12 = New DevExpress.XtraEditors.CheckEdit()
        Me.txtTipeBarang = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtKODE = New DevExpress.XtraEditors.TextEdit()
        Me.txtKLP = New DevExpress.XtraEditors.TextEdit()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.cmdKeluar = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSimpan = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.cboKondisi = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.txtSN = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl38 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl39 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl36 = New DevExpress.XtraEditors.LabelControl()
        Me.lblToko = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl37 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.txtBiaya = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.dtJTGL = New DevExpress.XtraEditors.DateEdit()
        Me.txtSupp = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl35 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaSupp = New DevExpress.XtraEditors.TextEdit()
        Me.txtTerm = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl33 = New DevExpress.XtraEditors.LabelControl()
        Me.txtFakturBeli = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl34 = New DevExpress.XtraEditors.LabelControl()
        Me.dtTglBeli = New DevExpress.XtraEditors.DateEdit()
        Me.txtNoKG = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl32 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.CheckEdit11 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit10 = New DevExpress.XtraEditors.CheckEdit()
        Me.lblTahunBeli = New DevExpress.XtraEditors.LabelControl()
        Me.CheckEdit9 = New DevExpress.XtraEditors.CheckEdit()
        Me.lblBulanBeli = New DevExpress.XtraEditors.LabelControl()
        Me.CheckEdit8 = New DevExpress.XtraEditors.CheckEdit()
        Me.lblHariBeli = New DevExpress.XtraEditors.LabelControl()
        Me.CheckEdit7 = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl()
        Me.CheckEdit6 = New DevExpress.XtraEditors.CheckEdit()
        Me.txtPelanggan = New DevExpress.XtraEditors.ButtonEdit()
        Me.CheckEdit5 = New DevExpress.XtraEditors.CheckEdit()
        Me.txtNamaPelanggan = New DevExpress.XtraEditors.TextEdit()
        Me.CheckEdit4 = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl()
        Me.CheckEdit3 = New DevExpress.XtraEditors.CheckEdit()
        Me.txtFakturJual = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl30 = New DevExpress.XtraEditors.LabelControl()
        Me.dtTglJual = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl31 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.cboGaransi = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl28 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl29 = New DevExpress.XtraEditors.LabelControl()
        Me.lblTahunJual = New DevExpress.XtraEditors.LabelControl()
        Me.CheckEdit2 = New DevExpress.XtraEditors.CheckEdit()
        Me.lblBulanJual = New DevExpress.XtraEditors.LabelControl()
        Me.CheckEdit1 = New DevExpress.XtraEditors.CheckEdit()
        Me.lblHariJual = New DevExpress.XtraEditors.LabelControl()
        Me.CheckEdit0 = New DevExpress.XtraEditors.CheckEdit()
        Me.txtTelp = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl26 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl21 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl27 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl20 = New DevExpress.XtraEditors.LabelControl()
        Me.txtKerusakan3 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl23 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl25 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl22 = New DevExpress.XtraEditors.LabelControl()
        Me.txtKerusakan2 = New DevExpress.XtraEditors.TextEdit()
        Me.txtKerusakan1 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl24 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.txtKet.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLain2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit13.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit12.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTipeBarang.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKODE.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKLP.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.cboKondisi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSN.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBiaya.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtJTGL.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtJTGL.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSupp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaSupp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTerm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFakturBeli.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTglBeli.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTglBeli.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNoKG.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit11.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit10.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit9.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit8.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPelanggan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaPelanggan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFakturJual.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTglJual.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTglJual.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboGaransi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit0.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTelp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKerusakan3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKerusakan2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKerusakan1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.LabelControl8)
        Me.GroupControl1.Controls.Add(Me.LabelControl10)
        Me.GroupControl1.Controls.Add(Me.txtKet)
        Me.GroupControl1.Controls.Add(Me.txtLain2)
        Me.GroupControl1.Controls.Add(Me.CheckEdit13)
        Me.GroupControl1.Controls.Add(Me.CheckEdit12)
        Me.GroupControl1.Controls.Add(Me.txtTipeBarang)
        Me.GroupControl1.Controls.Add(Me.txtKODE)
        Me.GroupControl1.Controls.Add(Me.txtKLP)
        Me.GroupControl1.Controls.Add(Me.PanelControl1)
        Me.GroupControl1.Controls.Add(Me.LabelControl9)
        Me.GroupControl1.Controls.Add(Me.cboKondisi)
        Me.GroupControl1.Controls.Add(Me.txtSN)
        Me.GroupControl1.Controls.Add(Me.LabelControl38)
        Me.GroupControl1.Controls.Add(Me.LabelControl1)
        Me.GroupControl1.Controls.Add(Me.LabelControl39)
        Me.GroupControl1.Controls.Add(Me.LabelControl36)
        Me.GroupControl1.Controls.Add(Me.lblToko)
        Me.GroupControl1.Controls.Add(Me.LabelControl37)
        Me.GroupControl1.Controls.Add(Me.LabelControl2)
        Me.GroupControl1.Controls.Add(Me.txtBiaya)
        Me.GroupControl1.Controls.Add(Me.LabelControl4)
        Me.GroupControl1.Controls.Add(Me.dtJTGL)
        Me.GroupControl1.Controls.Add(Me.txtSupp)
        Me.GroupControl1.Controls.Add(Me.LabelControl35)
        Me.GroupControl1.Controls.Add(Me.txtNamaSupp)
        Me.GroupControl1.Controls.Add(Me.txtTerm)
        Me.GroupControl1.Controls.Add(Me.LabelControl3)
        Me.GroupControl1.Controls.Add(Me.LabelControl33)
        Me.GroupControl1.Controls.Add(Me.txtFakturBeli)
        Me.GroupControl1.Controls.Add(Me.LabelControl34)
        Me.GroupControl1.Controls.Add(Me.dtTglBeli)
        Me.GroupControl1.Controls.Add(Me.txtNoKG)
        Me.GroupControl1.Controls.Add(Me.LabelControl6)
        Me.GroupControl1.Controls.Add(Me.LabelControl32)
        Me.GroupControl1.Controls.Add(Me.LabelControl5)
        Me.GroupControl1.Controls.Add(Me.CheckEdit11)
        Me.GroupControl1.Controls.Add(Me.CheckEdit10)
        Me.GroupControl1.Controls.Add(Me.lblTahunBeli)
        Me.GroupControl1.Controls.Add(Me.CheckEdit9)
        Me.GroupControl1.Controls.Add(Me.lblBulanBeli)
        Me.GroupControl1.Controls.Add(Me.CheckEdit8)
        Me.GroupControl1.Controls.Add(Me.lblHariBeli)
        Me.GroupControl1.Controls.Add(Me.CheckEdit7)
        Me.GroupControl1.Controls.Add(Me.LabelControl19)
        Me.GroupControl1.Controls.Add(Me.CheckEdit6)
        Me.GroupControl1.Controls.Add(Me.txtPelanggan)
        Me.GroupControl1.Controls.Add(Me.CheckEdit5)
        Me.GroupControl1.Controls.Add(Me.txtNamaPelanggan)
        Me.GroupControl1.Controls.Add(Me.CheckEdit4)
        Me.GroupControl1.Controls.Add(Me.LabelControl18)
        Me.GroupControl1.Controls.Add(Me.CheckEdit3)
        Me.GroupControl1.Controls.Add(Me.txtFakturJual)
        Me.GroupControl1.Controls.Add(Me.LabelControl30)
        Me.GroupControl1.Controls.Add(Me.dtTglJual)
        Me.GroupControl1.Controls.Add(Me.LabelControl31)
        Me.GroupControl1.Controls.Add(Me.LabelControl17)
        Me.GroupControl1.Controls.Add(Me.cboGaransi)
        Me.GroupControl1.Controls.Add(Me.LabelControl16)
        Me.GroupControl1.Controls.Add(Me.LabelControl28)
        Me.GroupControl1.Controls.Add(Me.LabelControl29)
        Me.GroupControl1.Controls.Add(Me.lblTahunJual)
        Me.GroupControl1.Controls.Add(Me.CheckEdit2)
        Me.GroupControl1.Controls.Add(Me.lblBulanJual)
        Me.GroupControl1.Controls.Add(Me.CheckEdit1)
        Me.GroupControl1.Controls.Add(Me.lblHariJual)
        Me.GroupControl1.Controls.Add(Me.CheckEdit0)
        Me.GroupControl1.Controls.Add(Me.txtTelp)
        Me.GroupControl1.Controls.Add(Me.LabelControl26)
        Me.GroupControl1.Controls.Add(Me.LabelControl21)
        Me.GroupControl1.Controls.Add(Me.LabelControl27)
        Me.GroupControl1.Controls.Add(Me.LabelControl20)
        Me.GroupControl1.Controls.Add(Me.txtKerusakan3)
        Me.GroupControl1.Controls.Add(Me.LabelControl23)
        Me.GroupControl1.Controls.Add(Me.LabelControl25)
        Me.GroupControl1.Controls.Add(Me.LabelControl22)
        Me.GroupControl1.Controls.Add(Me.txtKerusakan2)
        Me.GroupControl1.Controls.Add(Me.txtKerusakan1)
        Me.GroupControl1.Controls.Add(Me.LabelControl24)
        Me.GroupControl1.Controls.Add(Me.LabelControl7)
        Me.GroupControl1.Controls.Add(Me.LabelControl15)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(705, 532)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Detil :"
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl8.Location = New System.Drawing.Point(14, 464)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(63, 14)
        Me.LabelControl8.TabIndex = 186
        Me.LabelControl8.Text = "Keterangan"
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl10.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl10.Location = New System.Drawing.Point(104, 464)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl10.TabIndex = 187
        Me.LabelControl10.Text = ":"
        '
        'txtKet
        '
        Me.txtKet.Location = New System.Drawing.Point(114, 461)
        Me.txtKet.Name = "txtKet"
        Me.txtKet.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKet.Properties.Appearance.Options.UseFont = True
        Me.txtKet.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtKet.Properties.MaxLength = 100
        Me.txtKet.Size = New System.Drawing.Size(574, 20)
        Me.txtKet.TabIndex = 34
        '
        'txtLain2
        '
        Me.txtLain2.Location = New System.Drawing.Point(202, 346)
        Me.txtLain2.Name = "txtLain2"
        Me.txtLain2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLain2.Properties.Appearance.Options.UseFont = True
        Me.txtLain2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtLain2.Properties.MaxLength = 25
        Me.txtLain2.Properties.ReadOnly = True
        Me.txtLain2.Size = New System.Drawing.Size(257, 20)
        Me.txtLain2.TabIndex = 29
        '
        'CheckEdit13
        '
        Me.CheckEdit13.Location = New System.Drawing.Point(112, 346)
        Me.CheckEdit13.Name = "CheckEdit13"
        Me.CheckEdit13.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit13.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit13.Properties.Caption = "Lain-lain"
        Me.CheckEdit13.Size = New System.Drawing.Size(118, 19)
        Me.CheckEdit13.TabIndex = 28
        '
        'CheckEdit12
        '
        Me.CheckEdit12.Location = New System.Drawing.Point(112, 302)
        Me.CheckEdit12.Name = "CheckEdit12"
        Me.CheckEdit12.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit12.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit12.Properties.Caption = "HP Only"
        Me.CheckEdit12.Size = New System.Drawing.Size(118, 19)
        Me.CheckEdit12.TabIndex = 18
        '
        'txtTipeBarang
        '
        Me.txtTipeBarang.EditValue = ""
        Me.txtTipeBarang.Location = New System.Drawing.Point(114, 50)
        Me.txtTipeBarang.Name = "txtTipeBarang"
        Me.txtTipeBarang.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipeBarang.Properties.Appearance.Options.UseFont = True
        Me.txtTipeBarang.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(1, DevExpress.XtraEditors.Controls.ButtonPredefines), "", -1, True, False, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "", Nothing, Nothing, True)})
        Me.txtTipeBarang.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTipeBarang.Properties.ReadOnly = True
        Me.txtTipeBarang.Size = New System.Drawing.Size(345, 20)
        Me.txtTipeBarang.TabIndex = 1
        '
        'txtKODE
        '
        Me.txtKODE.Location = New System.Drawing.Point(377, 27)
        Me.txtKODE.Name = "txtKODE"
        Me.txtKODE.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKODE.Properties.Appearance.ForeColor = System.Drawing.Color.Red
        Me.txtKODE.Properties.Appearance.Options.UseFont = True
        Me.txtKODE.Properties.Appearance.Options.UseForeColor = True
        Me.txtKODE.Properties.ReadOnly = True
        Me.txtKODE.Size = New System.Drawing.Size(82, 20)
        Me.txtKODE.TabIndex = 181
        Me.txtKODE.TabStop = False
        Me.txtKODE.Visible = False
        '
        'txtKLP
        '
        Me.txtKLP.Location = New System.Drawing.Point(300, 27)
        Me.txtKLP.Name = "txtKLP"
        Me.txtKLP.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKLP.Properties.Appearance.ForeColor = System.Drawing.Color.Red
        Me.txtKLP.Properties.Appearance.Options.UseFont = True
        Me.txtKLP.Properties.Appearance.Options.UseForeColor = True
        Me.txtKLP.Properties.ReadOnly = True
        Me.txtKLP.Size = New System.Drawing.Size(71, 20)
        Me.txtKLP.TabIndex = 180
        Me.txtKLP.TabStop = False
        Me.txtKLP.Visible = False
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.PanelControl2)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl1.Location = New System.Drawing.Point(2, 490)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(701, 40)
        Me.PanelControl1.TabIndex = 35
        '
        'PanelControl2
        '
        Me.PanelControl2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl2.Controls.Add(Me.cmdKeluar)
        Me.PanelControl2.Controls.Add(Me.cmdSimpan)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelControl2.Location = New System.Drawing.Point(408, 2)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(291, 36)
        Me.PanelControl2.TabIndex = 0
        '
        'cmdKeluar
        '
        Me.cmdKeluar.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdKeluar.Appearance.Options.UseFont = True
        Me.cmdKeluar.Location = New System.Drawing.Point(148, 3)
        Me.cmdKeluar.Name = "cmdKeluar"
        Me.cmdKeluar.Size = New System.Drawing.Size(138, 29)
        Me.cmdKeluar.TabIndex = 1
        Me.cmdKeluar.Text = "&Keluar - Esc"
        '
        'cmdSimpan
        '
        Me.cmdSimpan.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSimpan.Appearance.Options.UseFont = True
        Me.cmdSimpan.Location = New System.Drawing.Point(8, 3)
        Me.cmdSimpan.Name = "cmdSimpan"
        Me.cmdSimpan.Size = New System.Drawing.Size(138, 29)
        Me.cmdSimpan.TabIndex = 0
        Me.cmdSimpan.Text = "&Simpan - F12"
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl9.Location = New System.Drawing.Point(14, 30)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(67, 14)
        Me.LabelControl9.TabIndex = 29
        Me.LabelControl9.Text = "IMEI Service"
        '
        'cboKondisi
        '
        Me.cboKondisi.EditValue = CType(0, Short)
        Me.cboKondisi.Location = New System.Drawing.Point(114, 438)
        Me.cboKondisi.Name = "cboKondisi"
        Me.cboKondisi.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboKondisi.Properties.Appearance.Options.UseFont = True
        Me.cboKondisi.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboKondisi.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Barang Baru", CType(0, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Barang Second", CType(1, Short), -1)})
        Me.cboKondisi.Size = New System.Drawing.Size(180, 20)
        Me.cboKondisi.TabIndex = 33
        '
        'txtSN
        '
        Me.txtSN.EditValue = ""
        Me.txtSN.Location = New System.Drawing.Point(114, 27)
        Me.txtSN.Name = "txtSN"
        Me.txtSN.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSN.Properties.Appearance.Options.UseFont = True
        Me.txtSN.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtSN.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSN.Properties.MaxLength = 20
        Me.txtSN.Size = New System.Drawing.Size(180, 20)
        Me.txtSN.TabIndex = 0
        '
        'LabelControl38
        '
        Me.LabelControl38.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl38.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl38.Location = New System.Drawing.Point(104, 441)
        Me.LabelControl38.Name = "LabelControl38"
        Me.LabelControl38.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl38.TabIndex = 178
        Me.LabelControl38.Text = ":"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl1.Location = New System.Drawing.Point(104, 30)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl1.TabIndex = 30
        Me.LabelControl1.Text = ":"
        '
        'LabelControl39
        '
        Me.LabelControl39.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl39.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl39.Location = New System.Drawing.Point(14, 441)
        Me.LabelControl39.Name = "LabelControl39"
        Me.LabelControl39.Size = New System.Drawing.Size(65, 14)
        Me.LabelControl39.TabIndex = 177
        Me.LabelControl39.Text = "Tipe Barang"
        '
        'LabelControl36
        '
        Me.LabelControl36.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl36.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl36.Location = New System.Drawing.Point(104, 418)
        Me.LabelControl36.Name = "LabelControl36"
        Me.LabelControl36.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl36.TabIndex = 176
        Me.LabelControl36.Text = ":"
        '
        'lblToko
        '
        Me.lblToko.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblToko.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblToko.Location = New System.Drawing.Point(14, 53)
        Me.lblToko.Name = "lblToko"
        Me.lblToko.Size = New System.Drawing.Size(65, 14)
        Me.lblToko.TabIndex = 32
        Me.lblToko.Text = "Tipe Barang"
        '
        'LabelControl37
        '
        Me.LabelControl37.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl37.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl37.Location = New System.Drawing.Point(14, 418)
        Me.LabelControl37.Name = "LabelControl37"
        Me.LabelControl37.Size = New System.Drawing.Size(80, 14)
        Me.LabelControl37.TabIndex = 175
        Me.LabelControl37.Text = "Perkiraan Biaya"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl2.Location = New System.Drawing.Point(104, 53)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl2.TabIndex = 34
        Me.LabelControl2.Text = ":"
        '
        'txtBiaya
        '
        Me.txtBiaya.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtBiaya.Location = New System.Drawing.Point(114, 415)
        Me.txtBiaya.Name = "txtBiaya"
        Me.txtBiaya.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBiaya.Properties.Appearance.Options.UseFont = True
        Me.txtBiaya.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtBiaya.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtBiaya.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtBiaya.Properties.MaxLength = 20
        Me.txtBiaya.Properties.NullText = "0"
        Me.txtBiaya.Size = New System.Drawing.Size(215, 20)
        Me.txtBiaya.TabIndex = 32
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl4.Location = New System.Drawing.Point(14, 76)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(43, 14)
        Me.LabelControl4.TabIndex = 113
        Me.LabelControl4.Text = "Supplier"
        '
        'dtJTGL
        '
        Me.dtJTGL.EditValue = Nothing
        Me.dtJTGL.Location = New System.Drawing.Point(202, 392)
        Me.dtJTGL.Name = "dtJTGL"
        Me.dtJTGL.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtJTGL.Properties.Appearance.Options.UseFont = True
        Me.dtJTGL.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F2)
        Me.dtJTGL.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.dtJTGL.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.dtJTGL.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.dtJTGL.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.dtJTGL.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.Strong
        Me.dtJTGL.Properties.Mask.BeepOnError = True
        Me.dtJTGL.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.dtJTGL.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dtJTGL.Properties.MaxLength = 30
        Me.dtJTGL.Properties.ReadOnly = True
        Me.dtJTGL.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtJTGL.Size = New System.Drawing.Size(127, 20)
        Me.dtJTGL.TabIndex = 31
        Me.dtJTGL.TabStop = False
        '
        'txtSupp
        '
        Me.txtSupp.EditValue = ""
        Me.txtSupp.Location = New System.Drawing.Point(114, 73)
        Me.txtSupp.Name = "txtSupp"
        Me.txtSupp.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSupp.Properties.Appearance.Options.UseFont = True
        Me.txtSupp.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSupp.Properties.MaxLength = 5
        Me.txtSupp.Properties.ReadOnly = True
        Me.txtSupp.Size = New System.Drawing.Size(94, 20)
        Me.txtSupp.TabIndex = 2
        Me.txtSupp.TabStop = False
        '
        'LabelControl35
        '
        Me.LabelControl35.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl35.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl35.Location = New System.Drawing.Point(157, 395)
        Me.LabelControl35.Name = "LabelControl35"
        Me.LabelControl35.Size = New System.Drawing.Size(19, 14)
        Me.LabelControl35.TabIndex = 172
        Me.LabelControl35.Text = "hari"
        '
        'txtNamaSupp
        '
        Me.txtNamaSupp.Location = New System.Drawing.Point(212, 73)
        Me.txtNamaSupp.Name = "txtNamaSupp"
        Me.txtNamaSupp.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaSupp.Properties.Appearance.ForeColor = System.Drawing.Color.Red
        Me.txtNamaSupp.Properties.Appearance.Options.UseFont = True
        Me.txtNamaSupp.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaSupp.Properties.ReadOnly = True
        Me.txtNamaSupp.Size = New System.Drawing.Size(247, 20)
        Me.txtNamaSupp.TabIndex = 3
        Me.txtNamaSupp.TabStop = False
        '
        'txtTerm
        '
        Me.txtTerm.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTerm.Location = New System.Drawing.Point(114, 392)
        Me.txtTerm.Name = "txtTerm"
        Me.txtTerm.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTerm.Properties.Appearance.Options.UseFont = True
        Me.txtTerm.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtTerm.Properties.MaxLength = 20
        Me.txtTerm.Properties.NullText = "0"
        Me.txtTerm.Size = New System.Drawing.Size(37, 20)
        Me.txtTerm.TabIndex = 31
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl3.Location = New System.Drawing.Point(104, 76)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl3.TabIndex = 115
        Me.LabelControl3.Text = ":"
        '
        'LabelControl33
        '
        Me.LabelControl33.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl33.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl33.Location = New System.Drawing.Point(104, 395)
        Me.LabelControl33.Name = "LabelControl33"
        Me.LabelControl33.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl33.TabIndex = 170
        Me.LabelControl33.Text = ":"
        '
        'txtFakturBeli
        '
        Me.txtFakturBeli.EditValue = ""
        Me.txtFakturBeli.Location = New System.Drawing.Point(114, 96)
        Me.txtFakturBeli.Name = "txtFakturBeli"
        Me.txtFakturBeli.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFakturBeli.Properties.Appearance.Options.UseFont = True
        Me.txtFakturBeli.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFakturBeli.Properties.MaxLength = 5
        Me.txtFakturBeli.Properties.ReadOnly = True
        Me.txtFakturBeli.Size = New System.Drawing.Size(180, 20)
        Me.txtFakturBeli.TabIndex = 4
        Me.txtFakturBeli.TabStop = False
        '
        'LabelControl34
        '
        Me.LabelControl34.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl34.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl34.Location = New System.Drawing.Point(14, 395)
        Me.LabelControl34.Name = "LabelControl34"
        Me.LabelControl34.Size = New System.Drawing.Size(78, 14)
        Me.LabelControl34.TabIndex = 169
        Me.LabelControl34.Text = "Term Finishing"
        '
        'dtTglBeli
        '
        Me.dtTglBeli.EditValue = ""
        Me.dtTglBeli.Location = New System.Drawing.Point(298, 96)
        Me.dtTglBeli.Name = "dtTglBeli"
        Me.dtTglBeli.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtTglBeli.Properties.Appearance.Options.UseFont = True
        Me.dtTglBeli.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.dtTglBeli.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.dtTglBeli.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtTglBeli.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.dtTglBeli.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtTglBeli.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.Strong
        Me.dtTglBeli.Properties.Mask.BeepOnError = True
        Me.dtTglBeli.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.dtTglBeli.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dtTglBeli.Properties.MaxLength = 30
        Me.dtTglBeli.Properties.ReadOnly = True
        Me.dtTglBeli.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtTglBeli.Size = New System.Drawing.Size(161, 20)
        Me.dtTglBeli.TabIndex = 5
        Me.dtTglBeli.TabStop = False
        '
        'txtNoKG
        '
        Me.txtNoKG.Location = New System.Drawing.Point(202, 369)
        Me.txtNoKG.Name = "txtNoKG"
        Me.txtNoKG.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNoKG.Properties.Appearance.Options.UseFont = True
        Me.txtNoKG.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNoKG.Properties.MaxLength = 50
        Me.txtNoKG.Size = New System.Drawing.Size(257, 20)
        Me.txtNoKG.TabIndex = 30
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl6.Location = New System.Drawing.Point(40, 99)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(47, 14)
        Me.LabelControl6.TabIndex = 118
        Me.LabelControl6.Text = "Reg. Beli"
        '
        'LabelControl32
        '
        Me.LabelControl32.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl32.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl32.Location = New System.Drawing.Point(114, 369)
        Me.LabelControl32.Name = "LabelControl32"
        Me.LabelControl32.Size = New System.Drawing.Size(50, 14)
        Me.LabelControl32.TabIndex = 27
        Me.LabelControl32.Text = "No. KG : "
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl5.Location = New System.Drawing.Point(104, 99)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl5.TabIndex = 119
        Me.LabelControl5.Text = ":"
        '
        'CheckEdit11
        '
        Me.CheckEdit11.Location = New System.Drawing.Point(608, 324)
        Me.CheckEdit11.Name = "CheckEdit11"
        Me.CheckEdit11.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit11.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit11.Properties.Caption = "Kartu SIM"
        Me.CheckEdit11.Size = New System.Drawing.Size(118, 19)
        Me.CheckEdit11.TabIndex = 27
        '
        'CheckEdit10
        '
        Me.CheckEdit10.Location = New System.Drawing.Point(484, 324)
        Me.CheckEdit10.Name = "CheckEdit10"
        Me.CheckEdit10.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit10.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit10.Properties.Caption = "MMC"
        Me.CheckEdit10.Size = New System.Drawing.Size(118, 19)
        Me.CheckEdit10.TabIndex = 26
        '
        'lblTahunBeli
        '
        Me.lblTahunBeli.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTahunBeli.Appearance.ForeColor = System.Drawing.Color.Red
        Me.lblTahunBeli.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblTahunBeli.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblTahunBeli.Location = New System.Drawing.Point(527, 95)
        Me.lblTahunBeli.Name = "lblTahunBeli"
        Me.lblTahunBeli.Size = New System.Drawing.Size(17, 17)
        Me.lblTahunBeli.TabIndex = 121
        Me.lblTahunBeli.Text = "0"
        '
        'CheckEdit9
        '
        Me.CheckEdit9.Location = New System.Drawing.Point(360, 324)
        Me.CheckEdit9.Name = "CheckEdit9"
        Me.CheckEdit9.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit9.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit9.Properties.Caption = "HF"
        Me.CheckEdit9.Size = New System.Drawing.Size(118, 19)
        Me.CheckEdit9.TabIndex = 25
        '
        'lblBulanBeli
        '
        Me.lblBulanBeli.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBulanBeli.Appearance.ForeColor = System.Drawing.Color.Red
        Me.lblBulanBeli.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblBulanBeli.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblBulanBeli.Location = New System.Drawing.Point(587, 95)
        Me.lblBulanBeli.Name = "lblBulanBeli"
        Me.lblBulanBeli.Size = New System.Drawing.Size(17, 17)
        Me.lblBulanBeli.TabIndex = 122
        Me.lblBulanBeli.Text = "0"
        '
        'CheckEdit8
        '
        Me.CheckEdit8.Location = New System.Drawing.Point(236, 324)
        Me.CheckEdit8.Name = "CheckEdit8"
        Me.CheckEdit8.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit8.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit8.Properties.Caption = "Baterai"
        Me.CheckEdit8.Size = New System.Drawing.Size(118, 19)
        Me.CheckEdit8.TabIndex = 24
        '
        'lblHariBeli
        '
        Me.lblHariBeli.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHariBeli.Appearance.ForeColor = System.Drawing.Color.Red
        Me.lblHariBeli.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblHariBeli.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblHariBeli.Location = New System.Drawing.Point(640, 95)
        Me.lblHariBeli.Name = "lblHariBeli"
        Me.lblHariBeli.Size = New System.Drawing.Size(17, 17)
        Me.lblHariBeli.TabIndex = 123
        Me.lblHariBeli.Text = "0"
        '
        'CheckEdit7
        '
        Me.CheckEdit7.Location = New System.Drawing.Point(112, 324)
        Me.CheckEdit7.Name = "CheckEdit7"
        Me.CheckEdit7.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit7.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit7.Properties.Caption = "Charger"
        Me.CheckEdit7.Size = New System.Drawing.Size(118, 19)
        Me.CheckEdit7.TabIndex = 23
        '
        'LabelControl19
        '
        Me.LabelControl19.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl19.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl19.Location = New System.Drawing.Point(14, 122)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(56, 14)
        Me.LabelControl19.TabIndex = 125
        Me.LabelControl19.Text = "Pelanggan"
        '
        'CheckEdit6
        '
        Me.CheckEdit6.Location = New System.Drawing.Point(608, 302)
        Me.CheckEdit6.Name = "CheckEdit6"
        Me.CheckEdit6.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit6.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit6.Properties.Caption = "Dus"
        Me.CheckEdit6.Size = New System.Drawing.Size(118, 19)
        Me.CheckEdit6.TabIndex = 22
        '
        'txtPelanggan
        '
        Me.txtPelanggan.EditValue = ""
        Me.txtPelanggan.Location = New System.Drawing.Point(114, 119)
        Me.txtPelanggan.Name = "txtPelanggan"
        Me.txtPelanggan.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPelanggan.Properties.Appearance.Options.UseFont = True
        Me.txtPelanggan.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtPelanggan.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPelanggan.Properties.MaxLength = 5
        Me.txtPelanggan.Size = New System.Drawing.Size(94, 20)
        Me.txtPelanggan.TabIndex = 6
        '
        'CheckEdit5
        '
        Me.CheckEdit5.Location = New System.Drawing.Point(484, 302)
        Me.CheckEdit5.Name = "CheckEdit5"
        Me.CheckEdit5.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit5.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit5.Properties.Caption = "C. Belakang"
        Me.CheckEdit5.Size = New System.Drawing.Size(118, 19)
        Me.CheckEdit5.TabIndex = 21
        '
        'txtNamaPelanggan
        '
        Me.txtNamaPelanggan.Location = New System.Drawing.Point(212, 119)
        Me.txtNamaPelanggan.Name = "txtNamaPelanggan"
        Me.txtNamaPelanggan.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaPelanggan.Properties.Appearance.ForeColor = System.Drawing.Color.Red
        Me.txtNamaPelanggan.Properties.Appearance.Options.UseFont = True
        Me.txtNamaPelanggan.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaPelanggan.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNamaPelanggan.Properties.MaxLength = 30
        Me.txtNamaPelanggan.Size = New System.Drawing.Size(247, 20)
        Me.txtNamaPelanggan.TabIndex = 7
        '
        'CheckEdit4
        '
        Me.CheckEdit4.Location = New System.Drawing.Point(360, 302)
        Me.CheckEdit4.Name = "CheckEdit4"
        Me.CheckEdit4.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit4.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit4.Properties.Caption = "C. Depan"
        Me.CheckEdit4.Size = New System.Drawing.Size(118, 19)
        Me.CheckEdit4.TabIndex = 20
        '
        'LabelControl18
        '
        Me.LabelControl18.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl18.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl18.Location = New System.Drawing.Point(104, 122)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl18.TabIndex = 127
        Me.LabelControl18.Text = ":"
        '
        'CheckEdit3
        '
        Me.CheckEdit3.Location = New System.Drawing.Point(236, 302)
        Me.CheckEdit3.Name = "CheckEdit3"
        Me.CheckEdit3.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit3.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit3.Properties.Caption = "Full Set"
        Me.CheckEdit3.Size = New System.Drawing.Size(118, 19)
        Me.CheckEdit3.TabIndex = 19
        '
        'txtFakturJual
        '
        Me.txtFakturJual.EditValue = ""
        Me.txtFakturJual.Location = New System.Drawing.Point(114, 165)
        Me.txtFakturJual.Name = "txtFakturJual"
        Me.txtFakturJual.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFakturJual.Properties.Appearance.Options.UseFont = True
        Me.txtFakturJual.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFakturJual.Properties.MaxLength = 5
        Me.txtFakturJual.Properties.ReadOnly = True
        Me.txtFakturJual.Size = New System.Drawing.Size(180, 20)
        Me.txtFakturJual.TabIndex = 9
        Me.txtFakturJual.TabStop = False
        '
        'LabelControl30
        '
        Me.LabelControl30.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl30.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl30.Location = New System.Drawing.Point(104, 305)
        Me.LabelControl30.Name = "LabelControl30"
        Me.LabelControl30.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl30.TabIndex = 156
        Me.LabelControl30.Text = ":"
        '
        'dtTglJual
        '
        Me.dtTglJual.EditValue = ""
        Me.dtTglJual.Location = New System.Drawing.Point(298, 165)
        Me.dtTglJual.Name = "dtTglJual"
        Me.dtTglJual.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtTglJual.Properties.Appearance.Options.UseFont = True
        Me.dtTglJual.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.dtTglJual.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.dtTglJual.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtTglJual.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.dtTglJual.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtTglJual.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.Strong
        Me.dtTglJual.Properties.Mask.BeepOnError = True
        Me.dtTglJual.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.dtTglJual.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dtTglJual.Properties.MaxLength = 30
        Me.dtTglJual.Properties.ReadOnly = True
        Me.dtTglJual.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtTglJual.Size = New System.Drawing.Size(161, 20)
        Me.dtTglJual.TabIndex = 10
        Me.dtTglJual.TabStop = False
        '
        'LabelControl31
        '
        Me.LabelControl31.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl31.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl31.Location = New System.Drawing.Point(14, 305)
        Me.LabelControl31.Name = "LabelControl31"
        Me.LabelControl31.Size = New System.Drawing.Size(69, 14)
        Me.LabelControl31.TabIndex = 155
        Me.LabelControl31.Text = "Kelengkapan"
        '
        'LabelControl17
        '
        Me.LabelControl17.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl17.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl17.Location = New System.Drawing.Point(40, 168)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(49, 14)
        Me.LabelControl17.TabIndex = 130
        Me.LabelControl17.Text = "Reg. Jual"
        '
        'cboGaransi
        '
        Me.cboGaransi.EditValue = CType(0, Short)
        Me.cboGaransi.Location = New System.Drawing.Point(114, 279)
        Me.cboGaransi.Name = "cboGaransi"
        Me.cboGaransi.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboGaransi.Properties.Appearance.Options.UseFont = True
        Me.cboGaransi.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboGaransi.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Distributor", CType(0, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Toko", CType(1, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Habis", CType(2, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Non Garansi", CType(3, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Resmi", CType(4, Short), -1)})
        Me.cboGaransi.Size = New System.Drawing.Size(180, 20)
        Me.cboGaransi.TabIndex = 17
        '
        'LabelControl16
        '
        Me.LabelControl16.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl16.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl16.Location = New System.Drawing.Point(104, 168)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl16.TabIndex = 131
        Me.LabelControl16.Text = ":"
        '
        'LabelControl28
        '
        Me.LabelControl28.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl28.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl28.Location = New System.Drawing.Point(104, 282)
        Me.LabelControl28.Name = "LabelControl28"
        Me.LabelControl28.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl28.TabIndex = 152
        Me.LabelControl28.Text = ":"
        '
        'LabelControl29
        '
        Me.LabelControl29.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl29.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl29.Location = New System.Drawing.Point(14, 282)
        Me.LabelControl29.Name = "LabelControl29"
        Me.LabelControl29.Size = New System.Drawing.Size(38, 14)
        Me.LabelControl29.TabIndex = 151
        Me.LabelControl29.Text = "Garansi"
        '
        'lblTahunJual
        '
        Me.lblTahunJual.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTahunJual.Appearance.ForeColor = System.Drawing.Color.Red
        Me.lblTahunJual.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblTahunJual.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblTahunJual.Location = New System.Drawing.Point(529, 164)
        Me.lblTahunJual.Name = "lblTahunJual"
        Me.lblTahunJual.Size = New System.Drawing.Size(15, 17)
        Me.lblTahunJual.TabIndex = 133
        Me.lblTahunJual.Text = "0"
        '
        'CheckEdit2
        '
        Me.CheckEdit2.Location = New System.Drawing.Point(360, 257)
        Me.CheckEdit2.Name = "CheckEdit2"
        Me.CheckEdit2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit2.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit2.Properties.Caption = "Lain-lain"
        Me.CheckEdit2.Size = New System.Drawing.Size(118, 19)
        Me.CheckEdit2.TabIndex = 16
        '
        'lblBulanJual
        '
        Me.lblBulanJual.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBulanJual.Appearance.ForeColor = System.Drawing.Color.Red
        Me.lblBulanJual.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblBulanJual.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblBulanJual.Location = New System.Drawing.Point(589, 164)
        Me.lblBulanJual.Name = "lblBulanJual"
        Me.lblBulanJual.Size = New System.Drawing.Size(17, 17)
        Me.lblBulanJual.TabIndex = 134
        Me.lblBulanJual.Text = "0"
        '
        'CheckEdit1
        '
        Me.CheckEdit1.Location = New System.Drawing.Point(236, 257)
        Me.CheckEdit1.Name = "CheckEdit1"
        Me.CheckEdit1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit1.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit1.Properties.Caption = "Jatuh"
        Me.CheckEdit1.Size = New System.Drawing.Size(118, 19)
        Me.CheckEdit1.TabIndex = 15
        '
        'lblHariJual
        '
        Me.lblHariJual.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHariJual.Appearance.ForeColor = System.Drawing.Color.Red
        Me.lblHariJual.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblHariJual.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblHariJual.Location = New System.Drawing.Point(643, 164)
        Me.lblHariJual.Name = "lblHariJual"
        Me.lblHariJual.Size = New System.Drawing.Size(17, 17)
        Me.lblHariJual.TabIndex = 135
        Me.lblHariJual.Text = "0"
        '
        'CheckEdit0
        '
        Me.CheckEdit0.Location = New System.Drawing.Point(112, 257)
        Me.CheckEdit0.Name = "CheckEdit0"
        Me.CheckEdit0.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit0.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit0.Properties.Caption = "Air/Karat"
        Me.CheckEdit0.Size = New System.Drawing.Size(118, 19)
        Me.CheckEdit0.TabIndex = 14
        '
        'txtTelp
        '
        Me.txtTelp.Location = New System.Drawing.Point(114, 142)
        Me.txtTelp.Name = "txtTelp"
        Me.txtTelp.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTelp.Properties.Appearance.Options.UseFont = True
        Me.txtTelp.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTelp.Size = New System.Drawing.Size(345, 20)
        Me.txtTelp.TabIndex = 8
        '
        'LabelControl26
        '
        Me.LabelControl26.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl26.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl26.Location = New System.Drawing.Point(104, 258)
        Me.LabelControl26.Name = "LabelControl26"
        Me.LabelControl26.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl26.TabIndex = 148
        Me.LabelControl26.Text = ":"
        '
        'LabelControl21
        '
        Me.LabelControl21.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl21.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl21.Location = New System.Drawing.Point(40, 145)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Size = New System.Drawing.Size(44, 14)
        Me.LabelControl21.TabIndex = 137
        Me.LabelControl21.Text = "Telp/HP"
        '
        'LabelControl27
        '
        Me.LabelControl27.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl27.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl27.Location = New System.Drawing.Point(14, 258)
        Me.LabelControl27.Name = "LabelControl27"
        Me.LabelControl27.Size = New System.Drawing.Size(54, 14)
        Me.LabelControl27.TabIndex = 147
        Me.LabelControl27.Text = "Penyebab"
        '
        'LabelControl20
        '
        Me.LabelControl20.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl20.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl20.Location = New System.Drawing.Point(104, 145)
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl20.TabIndex = 138
        Me.LabelControl20.Text = ":"
        '
        'txtKerusakan3
        '
        Me.txtKerusakan3.Location = New System.Drawing.Point(114, 234)
        Me.txtKerusakan3.Name = "txtKerusakan3"
        Me.txtKerusakan3.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKerusakan3.Properties.Appearance.Options.UseFont = True
        Me.txtKerusakan3.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtKerusakan3.Properties.MaxLength = 50
        Me.txtKerusakan3.Size = New System.Drawing.Size(345, 20)
        Me.txtKerusakan3.TabIndex = 13
        '
        'LabelControl23
        '
        Me.LabelControl23.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl23.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl23.Location = New System.Drawing.Point(14, 191)
        Me.LabelControl23.Name = "LabelControl23"
        Me.LabelControl23.Size = New System.Drawing.Size(55, 14)
        Me.LabelControl23.TabIndex = 140
        Me.LabelControl23.Text = "Kerusakan"
        '
        'LabelControl25
        '
        Me.LabelControl25.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl25.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl25.Location = New System.Drawing.Point(104, 237)
        Me.LabelControl25.Name = "LabelControl25"
        Me.LabelControl25.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl25.TabIndex = 145
        Me.LabelControl25.Text = ":"
        '
        'LabelControl22
        '
        Me.LabelControl22.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl22.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl22.Location = New System.Drawing.Point(104, 191)
        Me.LabelControl22.Name = "LabelControl22"
        Me.LabelControl22.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl22.TabIndex = 141
        Me.LabelControl22.Text = ":"
        '
        'txtKerusakan2
        '
        Me.txtKerusakan2.Location = New System.Drawing.Point(114, 211)
        Me.txtKerusakan2.Name = "txtKerusakan2"
        Me.txtKerusakan2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKerusakan2.Properties.Appearance.Options.UseFont = True
        Me.txtKerusakan2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtKerusakan2.Properties.MaxLength = 50
        Me.txtKerusakan2.Size = New System.Drawing.Size(345, 20)
        Me.txtKerusakan2.TabIndex = 12
        '
        'txtKerusakan1
        '
        Me.txtKerusakan1.Location = New System.Drawing.Point(114, 188)
        Me.txtKerusakan1.Name = "txtKerusakan1"
        Me.txtKerusakan1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKerusakan1.Properties.Appearance.Options.UseFont = True
        Me.txtKerusakan1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtKerusakan1.Properties.MaxLength = 50
        Me.txtKerusakan1.Size = New System.Drawing.Size(345, 20)
        Me.txtKerusakan1.TabIndex = 11
        '
        'LabelControl24
        '
        Me.LabelControl24.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl24.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl24.Location = New System.Drawing.Point(104, 214)
        Me.LabelControl24.Name = "LabelControl24"
        Me.LabelControl24.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl24.TabIndex = 143
        Me.LabelControl24.Text = ":"
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl7.Location = New System.Drawing.Point(465, 96)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(221, 14)
        Me.LabelControl7.TabIndex = 120
        Me.LabelControl7.Text = "(Pembelian      Tahun      Bulan      Hari)"
        '
        'LabelControl15
        '
        Me.LabelControl15.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl15.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl15.Location = New System.Drawing.Point(465, 165)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(223, 14)
        Me.LabelControl15.TabIndex = 132
        Me.LabelControl15.Text = "(Pemakaian      Tahun      Bulan      Hari)"
        '
        'frmServiceInput
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(705, 532)
        Me.Controls.Add(Me.GroupControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmServiceInput"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form Service Input Detail :"
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.txtKet.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLain2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit13.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit12.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTipeBarang.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKODE.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKLP.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.cboKondisi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSN.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBiaya.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtJTGL.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtJTGL.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSupp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaSupp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTerm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFakturBeli.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTglBeli.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTglBeli.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNoKG.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit11.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit10.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit9.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit8.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPelanggan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaPelanggan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFakturJual.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTglJual.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTglJual.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboGaransi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit0.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTelp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKerusakan3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKerusakan2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKerusakan1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
