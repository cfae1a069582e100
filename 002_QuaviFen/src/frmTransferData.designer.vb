<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTransferData
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.PB12 = New DevExpress.XtraEditors.ProgressBarControl()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.txtAwalPiutang = New DevExpress.XtraEditors.ButtonEdit()
        Me.PB11 = New DevExpress.XtraEditors.ProgressBarControl()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.txtAwalHutang = New DevExpress.XtraEditors.ButtonEdit()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.PB10 = New DevExpress.XtraEditors.ProgressBarControl()
        Me.txtGudang = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.PB1 = New DevExpress.XtraEditors.ProgressBarControl()
        Me.txtTipeBayar = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtKlpBarang = New DevExpress.XtraEditors.ButtonEdit()
        Me.PB9 = New DevExpress.XtraEditors.ProgressBarControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.PB2 = New DevExpress.XtraEditors.ProgressBarControl()
        Me.txtSalesman = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtBarang = New DevExpress.XtraEditors.ButtonEdit()
        Me.PB8 = New DevExpress.XtraEditors.ProgressBarControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.PB3 = New DevExpress.XtraEditors.ProgressBarControl()
        Me.txtPelanggan = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtSatuan = New DevExpress.XtraEditors.ButtonEdit()
        Me.PB7 = New DevExpress.XtraEditors.ProgressBarControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.PB4 = New DevExpress.XtraEditors.ProgressBarControl()
        Me.txtKelPelanggan = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtKelSupplier = New DevExpress.XtraEditors.ButtonEdit()
        Me.PB6 = New DevExpress.XtraEditors.ProgressBarControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.PB5 = New DevExpress.XtraEditors.ProgressBarControl()
        Me.txtSupplier = New DevExpress.XtraEditors.ButtonEdit()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.txtSupp = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNamaSupp = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.ButtonEdit1 = New DevExpress.XtraEditors.ButtonEdit()
        Me.lblFaktur = New DevExpress.XtraEditors.LabelControl()
        Me.lblSN = New DevExpress.XtraEditors.LabelControl()
        Me.lblBarang = New DevExpress.XtraEditors.LabelControl()
        Me.PB11B = New DevExpress.XtraEditors.ProgressBarControl()
        Me.PB11A = New DevExpress.XtraEditors.ProgressBarControl()
        Me.PB110 = New DevExpress.XtraEditors.ProgressBarControl()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.PB13 = New DevExpress.XtraEditors.ProgressBarControl()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaSupp2 = New DevExpress.XtraEditors.TextEdit()
        Me.txtSupp2 = New DevExpress.XtraEditors.ButtonEdit()
        Me.PB14 = New DevExpress.XtraEditors.ProgressBarControl()
        Me.ButtonEdit2 = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.GroupControl4 = New DevExpress.XtraEditors.GroupControl()
        Me.GroupControl5 = New DevExpress.XtraEditors.GroupControl()
        CType(Me.PB12.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAwalPiutang.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB11.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAwalHutang.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.PB10.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGudang.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTipeBayar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKlpBarang.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB9.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSalesman.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBarang.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB8.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPelanggan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSatuan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKelPelanggan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKelSupplier.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSupplier.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSupp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaSupp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB11B.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB11A.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB110.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.PB13.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        CType(Me.txtNamaSupp2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSupp2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB14.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl4.SuspendLayout()
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl5.SuspendLayout()
        Me.SuspendLayout()
        '
        'PB12
        '
        Me.PB12.EditValue = "0"
        Me.PB12.Location = New System.Drawing.Point(532, 59)
        Me.PB12.Name = "PB12"
        Me.PB12.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PB12.Properties.ShowTitle = True
        Me.PB12.Size = New System.Drawing.Size(105, 20)
        Me.PB12.TabIndex = 48
        '
        'LabelControl11
        '
        Me.LabelControl11.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl11.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl11.Appearance.Options.UseFont = True
        Me.LabelControl11.Appearance.Options.UseForeColor = True
        Me.LabelControl11.Location = New System.Drawing.Point(21, 59)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(112, 14)
        Me.LabelControl11.TabIndex = 46
        Me.LabelControl11.Text = "Saldo Awal Piutang :"
        '
        'txtAwalPiutang
        '
        Me.txtAwalPiutang.EditValue = ""
        Me.txtAwalPiutang.Location = New System.Drawing.Point(183, 60)
        Me.txtAwalPiutang.Name = "txtAwalPiutang"
        Me.txtAwalPiutang.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAwalPiutang.Properties.Appearance.Options.UseFont = True
        Me.txtAwalPiutang.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtAwalPiutang.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAwalPiutang.Properties.MaxLength = 2
        Me.txtAwalPiutang.Size = New System.Drawing.Size(343, 20)
        Me.txtAwalPiutang.TabIndex = 1
        Me.txtAwalPiutang.TabStop = False
        '
        'PB11
        '
        Me.PB11.EditValue = "0"
        Me.PB11.Location = New System.Drawing.Point(532, 31)
        Me.PB11.Name = "PB11"
        Me.PB11.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PB11.Properties.ShowTitle = True
        Me.PB11.Size = New System.Drawing.Size(105, 20)
        Me.PB11.TabIndex = 45
        '
        'LabelControl12
        '
        Me.LabelControl12.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl12.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl12.Appearance.Options.UseFont = True
        Me.LabelControl12.Appearance.Options.UseForeColor = True
        Me.LabelControl12.Location = New System.Drawing.Point(20, 34)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(111, 14)
        Me.LabelControl12.TabIndex = 43
        Me.LabelControl12.Text = "Saldo Awal Hutang :"
        '
        'txtAwalHutang
        '
        Me.txtAwalHutang.EditValue = ""
        Me.txtAwalHutang.Location = New System.Drawing.Point(183, 32)
        Me.txtAwalHutang.Name = "txtAwalHutang"
        Me.txtAwalHutang.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAwalHutang.Properties.Appearance.Options.UseFont = True
        Me.txtAwalHutang.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtAwalHutang.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAwalHutang.Properties.MaxLength = 2
        Me.txtAwalHutang.Size = New System.Drawing.Size(343, 20)
        Me.txtAwalHutang.TabIndex = 0
        Me.txtAwalHutang.TabStop = False
        '
        'SimpleButton2
        '
        Me.SimpleButton2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleButton2.Appearance.Options.UseFont = True
        Me.SimpleButton2.Location = New System.Drawing.Point(122, 7)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(105, 32)
        Me.SimpleButton2.TabIndex = 2
        Me.SimpleButton2.Text = "Close"
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleButton1.Appearance.Options.UseFont = True
        Me.SimpleButton1.Location = New System.Drawing.Point(15, 7)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(105, 32)
        Me.SimpleButton1.TabIndex = 3
        Me.SimpleButton1.Text = "Upload"
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.LabelControl1)
        Me.GroupControl1.Controls.Add(Me.PB10)
        Me.GroupControl1.Controls.Add(Me.txtGudang)
        Me.GroupControl1.Controls.Add(Me.LabelControl10)
        Me.GroupControl1.Controls.Add(Me.PB1)
        Me.GroupControl1.Controls.Add(Me.txtTipeBayar)
        Me.GroupControl1.Controls.Add(Me.txtKlpBarang)
        Me.GroupControl1.Controls.Add(Me.PB9)
        Me.GroupControl1.Controls.Add(Me.LabelControl2)
        Me.GroupControl1.Controls.Add(Me.LabelControl9)
        Me.GroupControl1.Controls.Add(Me.PB2)
        Me.GroupControl1.Controls.Add(Me.txtSalesman)
        Me.GroupControl1.Controls.Add(Me.txtBarang)
        Me.GroupControl1.Controls.Add(Me.PB8)
        Me.GroupControl1.Controls.Add(Me.LabelControl3)
        Me.GroupControl1.Controls.Add(Me.LabelControl8)
        Me.GroupControl1.Controls.Add(Me.PB3)
        Me.GroupControl1.Controls.Add(Me.txtPelanggan)
        Me.GroupControl1.Controls.Add(Me.txtSatuan)
        Me.GroupControl1.Controls.Add(Me.PB7)
        Me.GroupControl1.Controls.Add(Me.LabelControl4)
        Me.GroupControl1.Controls.Add(Me.LabelControl7)
        Me.GroupControl1.Controls.Add(Me.PB4)
        Me.GroupControl1.Controls.Add(Me.txtKelPelanggan)
        Me.GroupControl1.Controls.Add(Me.txtKelSupplier)
        Me.GroupControl1.Controls.Add(Me.PB6)
        Me.GroupControl1.Controls.Add(Me.LabelControl5)
        Me.GroupControl1.Controls.Add(Me.LabelControl6)
        Me.GroupControl1.Controls.Add(Me.PB5)
        Me.GroupControl1.Controls.Add(Me.txtSupplier)
        Me.GroupControl1.Location = New System.Drawing.Point(9, 8)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(648, 322)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Transfer Data Master :"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Appearance.Options.UseForeColor = True
        Me.LabelControl1.Location = New System.Drawing.Point(20, 37)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(87, 14)
        Me.LabelControl1.TabIndex = 1
        Me.LabelControl1.Text = "Daftar Gudang :"
        '
        'PB10
        '
        Me.PB10.EditValue = "0"
        Me.PB10.Location = New System.Drawing.Point(532, 286)
        Me.PB10.Name = "PB10"
        Me.PB10.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PB10.Properties.ShowTitle = True
        Me.PB10.Size = New System.Drawing.Size(105, 20)
        Me.PB10.TabIndex = 42
        '
        'txtGudang
        '
        Me.txtGudang.EditValue = ""
        Me.txtGudang.Location = New System.Drawing.Point(183, 35)
        Me.txtGudang.Name = "txtGudang"
        Me.txtGudang.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGudang.Properties.Appearance.Options.UseFont = True
        Me.txtGudang.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtGudang.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtGudang.Properties.MaxLength = 2
        Me.txtGudang.Size = New System.Drawing.Size(343, 20)
        Me.txtGudang.TabIndex = 0
        Me.txtGudang.TabStop = False
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl10.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl10.Appearance.Options.UseFont = True
        Me.LabelControl10.Appearance.Options.UseForeColor = True
        Me.LabelControl10.Location = New System.Drawing.Point(21, 286)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(65, 14)
        Me.LabelControl10.TabIndex = 40
        Me.LabelControl10.Text = "Tipe Bayar :"
        '
        'PB1
        '
        Me.PB1.EditValue = "0"
        Me.PB1.Location = New System.Drawing.Point(532, 34)
        Me.PB1.Name = "PB1"
        Me.PB1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PB1.Properties.ShowTitle = True
        Me.PB1.Size = New System.Drawing.Size(105, 20)
        Me.PB1.TabIndex = 15
        '
        'txtTipeBayar
        '
        Me.txtTipeBayar.EditValue = ""
        Me.txtTipeBayar.Location = New System.Drawing.Point(183, 287)
        Me.txtTipeBayar.Name = "txtTipeBayar"
        Me.txtTipeBayar.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipeBayar.Properties.Appearance.Options.UseFont = True
        Me.txtTipeBayar.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtTipeBayar.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTipeBayar.Properties.MaxLength = 2
        Me.txtTipeBayar.Size = New System.Drawing.Size(343, 20)
        Me.txtTipeBayar.TabIndex = 9
        Me.txtTipeBayar.TabStop = False
        '
        'txtKlpBarang
        '
        Me.txtKlpBarang.EditValue = ""
        Me.txtKlpBarang.Location = New System.Drawing.Point(183, 63)
        Me.txtKlpBarang.Name = "txtKlpBarang"
        Me.txtKlpBarang.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKlpBarang.Properties.Appearance.Options.UseFont = True
        Me.txtKlpBarang.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtKlpBarang.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtKlpBarang.Properties.MaxLength = 2
        Me.txtKlpBarang.Size = New System.Drawing.Size(343, 20)
        Me.txtKlpBarang.TabIndex = 1
        Me.txtKlpBarang.TabStop = False
        '
        'PB9
        '
        Me.PB9.EditValue = "0"
        Me.PB9.Location = New System.Drawing.Point(532, 258)
        Me.PB9.Name = "PB9"
        Me.PB9.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PB9.Properties.ShowTitle = True
        Me.PB9.Size = New System.Drawing.Size(105, 20)
        Me.PB9.TabIndex = 39
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Appearance.Options.UseForeColor = True
        Me.LabelControl2.Location = New System.Drawing.Point(20, 62)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(69, 14)
        Me.LabelControl2.TabIndex = 16
        Me.LabelControl2.Text = "Kel. Barang :"
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl9.Appearance.Options.UseFont = True
        Me.LabelControl9.Appearance.Options.UseForeColor = True
        Me.LabelControl9.Location = New System.Drawing.Point(20, 258)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(58, 14)
        Me.LabelControl9.TabIndex = 37
        Me.LabelControl9.Text = "Salesman :"
        '
        'PB2
        '
        Me.PB2.EditValue = "0"
        Me.PB2.Location = New System.Drawing.Point(532, 62)
        Me.PB2.Name = "PB2"
        Me.PB2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PB2.Properties.ShowTitle = True
        Me.PB2.Size = New System.Drawing.Size(105, 20)
        Me.PB2.TabIndex = 18
        '
        'txtSalesman
        '
        Me.txtSalesman.EditValue = ""
        Me.txtSalesman.Location = New System.Drawing.Point(183, 259)
        Me.txtSalesman.Name = "txtSalesman"
        Me.txtSalesman.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSalesman.Properties.Appearance.Options.UseFont = True
        Me.txtSalesman.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtSalesman.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSalesman.Properties.MaxLength = 2
        Me.txtSalesman.Size = New System.Drawing.Size(343, 20)
        Me.txtSalesman.TabIndex = 8
        Me.txtSalesman.TabStop = False
        '
        'txtBarang
        '
        Me.txtBarang.EditValue = ""
        Me.txtBarang.Location = New System.Drawing.Point(183, 91)
        Me.txtBarang.Name = "txtBarang"
        Me.txtBarang.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBarang.Properties.Appearance.Options.UseFont = True
        Me.txtBarang.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtBarang.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtBarang.Properties.MaxLength = 2
        Me.txtBarang.Size = New System.Drawing.Size(343, 20)
        Me.txtBarang.TabIndex = 2
        Me.txtBarang.TabStop = False
        '
        'PB8
        '
        Me.PB8.EditValue = "0"
        Me.PB8.Location = New System.Drawing.Point(532, 230)
        Me.PB8.Name = "PB8"
        Me.PB8.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PB8.Properties.ShowTitle = True
        Me.PB8.Size = New System.Drawing.Size(105, 20)
        Me.PB8.TabIndex = 36
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Appearance.Options.UseForeColor = True
        Me.LabelControl3.Location = New System.Drawing.Point(20, 90)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(45, 14)
        Me.LabelControl3.TabIndex = 19
        Me.LabelControl3.Text = "Barang :"
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl8.Appearance.Options.UseFont = True
        Me.LabelControl8.Appearance.Options.UseForeColor = True
        Me.LabelControl8.Location = New System.Drawing.Point(20, 230)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(64, 14)
        Me.LabelControl8.TabIndex = 34
        Me.LabelControl8.Text = "Pelanggan :"
        '
        'PB3
        '
        Me.PB3.EditValue = "0"
        Me.PB3.Location = New System.Drawing.Point(532, 90)
        Me.PB3.Name = "PB3"
        Me.PB3.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PB3.Properties.ShowTitle = True
        Me.PB3.Size = New System.Drawing.Size(105, 20)
        Me.PB3.TabIndex = 21
        '
        'txtPelanggan
        '
        Me.txtPelanggan.EditValue = ""
        Me.txtPelanggan.Location = New System.Drawing.Point(183, 231)
        Me.txtPelanggan.Name = "txtPelanggan"
        Me.txtPelanggan.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPelanggan.Properties.Appearance.Options.UseFont = True
        Me.txtPelanggan.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtPelanggan.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPelanggan.Properties.MaxLength = 2
        Me.txtPelanggan.Size = New System.Drawing.Size(343, 20)
        Me.txtPelanggan.TabIndex = 7
        Me.txtPelanggan.TabStop = False
        '
        'txtSatuan
        '
        Me.txtSatuan.EditValue = ""
        Me.txtSatuan.Location = New System.Drawing.Point(183, 119)
        Me.txtSatuan.Name = "txtSatuan"
        Me.txtSatuan.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSatuan.Properties.Appearance.Options.UseFont = True
        Me.txtSatuan.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtSatuan.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSatuan.Properties.MaxLength = 2
        Me.txtSatuan.Size = New System.Drawing.Size(343, 20)
        Me.txtSatuan.TabIndex = 3
        Me.txtSatuan.TabStop = False
        '
        'PB7
        '
        Me.PB7.EditValue = "0"
        Me.PB7.Location = New System.Drawing.Point(532, 202)
        Me.PB7.Name = "PB7"
        Me.PB7.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PB7.Properties.ShowTitle = True
        Me.PB7.Size = New System.Drawing.Size(105, 20)
        Me.PB7.TabIndex = 33
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Appearance.Options.UseForeColor = True
        Me.LabelControl4.Location = New System.Drawing.Point(21, 118)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(46, 14)
        Me.LabelControl4.TabIndex = 22
        Me.LabelControl4.Text = "Satuan :"
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl7.Appearance.Options.UseFont = True
        Me.LabelControl7.Appearance.Options.UseForeColor = True
        Me.LabelControl7.Location = New System.Drawing.Point(21, 202)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(142, 14)
        Me.LabelControl7.TabIndex = 31
        Me.LabelControl7.Text = "Wilayah / Kel. Pelanggan :"
        '
        'PB4
        '
        Me.PB4.EditValue = "0"
        Me.PB4.Location = New System.Drawing.Point(532, 118)
        Me.PB4.Name = "PB4"
        Me.PB4.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PB4.Properties.ShowTitle = True
        Me.PB4.Size = New System.Drawing.Size(105, 20)
        Me.PB4.TabIndex = 24
        '
        'txtKelPelanggan
        '
        Me.txtKelPelanggan.EditValue = ""
        Me.txtKelPelanggan.Location = New System.Drawing.Point(183, 203)
        Me.txtKelPelanggan.Name = "txtKelPelanggan"
        Me.txtKelPelanggan.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKelPelanggan.Properties.Appearance.Options.UseFont = True
        Me.txtKelPelanggan.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtKelPelanggan.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtKelPelanggan.Properties.MaxLength = 2
        Me.txtKelPelanggan.Size = New System.Drawing.Size(343, 20)
        Me.txtKelPelanggan.TabIndex = 6
        Me.txtKelPelanggan.TabStop = False
        '
        'txtKelSupplier
        '
        Me.txtKelSupplier.EditValue = ""
        Me.txtKelSupplier.Location = New System.Drawing.Point(183, 147)
        Me.txtKelSupplier.Name = "txtKelSupplier"
        Me.txtKelSupplier.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKelSupplier.Properties.Appearance.Options.UseFont = True
        Me.txtKelSupplier.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtKelSupplier.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtKelSupplier.Properties.MaxLength = 2
        Me.txtKelSupplier.Size = New System.Drawing.Size(343, 20)
        Me.txtKelSupplier.TabIndex = 4
        Me.txtKelSupplier.TabStop = False
        '
        'PB6
        '
        Me.PB6.EditValue = "0"
        Me.PB6.Location = New System.Drawing.Point(532, 174)
        Me.PB6.Name = "PB6"
        Me.PB6.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PB6.Properties.ShowTitle = True
        Me.PB6.Size = New System.Drawing.Size(105, 20)
        Me.PB6.TabIndex = 30
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Appearance.Options.UseForeColor = True
        Me.LabelControl5.Location = New System.Drawing.Point(21, 146)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(116, 14)
        Me.LabelControl5.TabIndex = 25
        Me.LabelControl5.Text = "Lokasi /Kel. Supplier :"
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.Appearance.Options.UseForeColor = True
        Me.LabelControl6.Location = New System.Drawing.Point(21, 174)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(51, 14)
        Me.LabelControl6.TabIndex = 28
        Me.LabelControl6.Text = "Supplier :"
        '
        'PB5
        '
        Me.PB5.EditValue = "0"
        Me.PB5.Location = New System.Drawing.Point(532, 146)
        Me.PB5.Name = "PB5"
        Me.PB5.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PB5.Properties.ShowTitle = True
        Me.PB5.Size = New System.Drawing.Size(105, 20)
        Me.PB5.TabIndex = 27
        '
        'txtSupplier
        '
        Me.txtSupplier.EditValue = ""
        Me.txtSupplier.Location = New System.Drawing.Point(183, 175)
        Me.txtSupplier.Name = "txtSupplier"
        Me.txtSupplier.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSupplier.Properties.Appearance.Options.UseFont = True
        Me.txtSupplier.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtSupplier.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSupplier.Properties.MaxLength = 2
        Me.txtSupplier.Size = New System.Drawing.Size(343, 20)
        Me.txtSupplier.TabIndex = 5
        Me.txtSupplier.TabStop = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'LabelControl14
        '
        Me.LabelControl14.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl14.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl14.Appearance.Options.UseFont = True
        Me.LabelControl14.Appearance.Options.UseForeColor = True
        Me.LabelControl14.Location = New System.Drawing.Point(14, 66)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(109, 14)
        Me.LabelControl14.TabIndex = 48
        Me.LabelControl14.Text = "Supplier Retur Jual :"
        '
        'txtSupp
        '
        Me.txtSupp.Location = New System.Drawing.Point(177, 63)
        Me.txtSupp.Name = "txtSupp"
        Me.txtSupp.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSupp.Properties.Appearance.Options.UseFont = True
        Me.txtSupp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtSupp.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSupp.Properties.MaxLength = 5
        Me.txtSupp.Size = New System.Drawing.Size(91, 20)
        Me.txtSupp.TabIndex = 46
        Me.txtSupp.TabStop = False
        '
        'txtNamaSupp
        '
        Me.txtNamaSupp.Location = New System.Drawing.Point(272, 63)
        Me.txtNamaSupp.Name = "txtNamaSupp"
        Me.txtNamaSupp.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaSupp.Properties.Appearance.Options.UseFont = True
        Me.txtNamaSupp.Properties.MaxLength = 20
        Me.txtNamaSupp.Properties.ReadOnly = True
        Me.txtNamaSupp.Size = New System.Drawing.Size(292, 20)
        Me.txtNamaSupp.TabIndex = 47
        Me.txtNamaSupp.TabStop = False
        '
        'LabelControl13
        '
        Me.LabelControl13.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl13.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl13.Appearance.Options.UseFont = True
        Me.LabelControl13.Appearance.Options.UseForeColor = True
        Me.LabelControl13.Location = New System.Drawing.Point(14, 38)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(69, 14)
        Me.LabelControl13.TabIndex = 45
        Me.LabelControl13.Text = "Stock Awal :"
        '
        'ButtonEdit1
        '
        Me.ButtonEdit1.EditValue = ""
        Me.ButtonEdit1.Location = New System.Drawing.Point(177, 35)
        Me.ButtonEdit1.Name = "ButtonEdit1"
        Me.ButtonEdit1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonEdit1.Properties.Appearance.Options.UseFont = True
        Me.ButtonEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ButtonEdit1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ButtonEdit1.Properties.MaxLength = 2
        Me.ButtonEdit1.Size = New System.Drawing.Size(278, 20)
        Me.ButtonEdit1.TabIndex = 44
        Me.ButtonEdit1.TabStop = False
        '
        'lblFaktur
        '
        Me.lblFaktur.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFaktur.Appearance.Options.UseFont = True
        Me.lblFaktur.Location = New System.Drawing.Point(18, 35)
        Me.lblFaktur.Name = "lblFaktur"
        Me.lblFaktur.Size = New System.Drawing.Size(0, 14)
        Me.lblFaktur.TabIndex = 37
        '
        'lblSN
        '
        Me.lblSN.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSN.Appearance.Options.UseFont = True
        Me.lblSN.Location = New System.Drawing.Point(17, 114)
        Me.lblSN.Name = "lblSN"
        Me.lblSN.Size = New System.Drawing.Size(0, 14)
        Me.lblSN.TabIndex = 36
        '
        'lblBarang
        '
        Me.lblBarang.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBarang.Appearance.Options.UseFont = True
        Me.lblBarang.Location = New System.Drawing.Point(17, 74)
        Me.lblBarang.Name = "lblBarang"
        Me.lblBarang.Size = New System.Drawing.Size(0, 14)
        Me.lblBarang.TabIndex = 35
        '
        'PB11B
        '
        Me.PB11B.Location = New System.Drawing.Point(14, 130)
        Me.PB11B.Name = "PB11B"
        Me.PB11B.Properties.AllowFocused = False
        Me.PB11B.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PB11B.Properties.ShowTitle = True
        Me.PB11B.Properties.Step = 1
        Me.PB11B.Size = New System.Drawing.Size(550, 18)
        Me.PB11B.TabIndex = 34
        '
        'PB11A
        '
        Me.PB11A.Location = New System.Drawing.Point(14, 90)
        Me.PB11A.Name = "PB11A"
        Me.PB11A.Properties.AllowFocused = False
        Me.PB11A.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PB11A.Properties.Step = 1
        Me.PB11A.Size = New System.Drawing.Size(550, 18)
        Me.PB11A.TabIndex = 33
        '
        'PB110
        '
        Me.PB110.Location = New System.Drawing.Point(14, 51)
        Me.PB110.Name = "PB110"
        Me.PB110.Properties.AllowFocused = False
        Me.PB110.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PB110.Properties.Step = 1
        Me.PB110.Size = New System.Drawing.Size(550, 18)
        Me.PB110.TabIndex = 32
        '
        'PanelControl3
        '
        Me.PanelControl3.Controls.Add(Me.PB110)
        Me.PanelControl3.Controls.Add(Me.PB11A)
        Me.PanelControl3.Controls.Add(Me.PB11B)
        Me.PanelControl3.Controls.Add(Me.lblBarang)
        Me.PanelControl3.Controls.Add(Me.lblSN)
        Me.PanelControl3.Controls.Add(Me.lblFaktur)
        Me.PanelControl3.Location = New System.Drawing.Point(11, 248)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(578, 163)
        Me.PanelControl3.TabIndex = 5
        '
        'GroupControl2
        '
        Me.GroupControl2.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl2.AppearanceCaption.Options.UseFont = True
        Me.GroupControl2.Controls.Add(Me.PB13)
        Me.GroupControl2.Controls.Add(Me.ButtonEdit1)
        Me.GroupControl2.Controls.Add(Me.LabelControl14)
        Me.GroupControl2.Controls.Add(Me.LabelControl13)
        Me.GroupControl2.Controls.Add(Me.txtNamaSupp)
        Me.GroupControl2.Controls.Add(Me.txtSupp)
        Me.GroupControl2.Location = New System.Drawing.Point(11, 35)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(577, 101)
        Me.GroupControl2.TabIndex = 49
        Me.GroupControl2.Text = "Tracking 1 "
        '
        'PB13
        '
        Me.PB13.EditValue = "0"
        Me.PB13.Location = New System.Drawing.Point(459, 34)
        Me.PB13.Name = "PB13"
        Me.PB13.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PB13.Properties.ShowTitle = True
        Me.PB13.Size = New System.Drawing.Size(105, 25)
        Me.PB13.TabIndex = 49
        '
        'GroupControl3
        '
        Me.GroupControl3.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl3.AppearanceCaption.Options.UseFont = True
        Me.GroupControl3.Controls.Add(Me.LabelControl16)
        Me.GroupControl3.Controls.Add(Me.txtNamaSupp2)
        Me.GroupControl3.Controls.Add(Me.txtSupp2)
        Me.GroupControl3.Controls.Add(Me.PB14)
        Me.GroupControl3.Controls.Add(Me.ButtonEdit2)
        Me.GroupControl3.Controls.Add(Me.LabelControl15)
        Me.GroupControl3.Location = New System.Drawing.Point(11, 142)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(578, 100)
        Me.GroupControl3.TabIndex = 50
        Me.GroupControl3.Text = "Tracking 2"
        '
        'LabelControl16
        '
        Me.LabelControl16.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl16.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl16.Appearance.Options.UseFont = True
        Me.LabelControl16.Appearance.Options.UseForeColor = True
        Me.LabelControl16.Location = New System.Drawing.Point(14, 66)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(51, 14)
        Me.LabelControl16.TabIndex = 52
        Me.LabelControl16.Text = "Supplier :"
        '
        'txtNamaSupp2
        '
        Me.txtNamaSupp2.Location = New System.Drawing.Point(272, 63)
        Me.txtNamaSupp2.Name = "txtNamaSupp2"
        Me.txtNamaSupp2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaSupp2.Properties.Appearance.Options.UseFont = True
        Me.txtNamaSupp2.Properties.MaxLength = 20
        Me.txtNamaSupp2.Properties.ReadOnly = True
        Me.txtNamaSupp2.Size = New System.Drawing.Size(292, 20)
        Me.txtNamaSupp2.TabIndex = 51
        Me.txtNamaSupp2.TabStop = False
        '
        'txtSupp2
        '
        Me.txtSupp2.Location = New System.Drawing.Point(177, 63)
        Me.txtSupp2.Name = "txtSupp2"
        Me.txtSupp2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSupp2.Properties.Appearance.Options.UseFont = True
        Me.txtSupp2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtSupp2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSupp2.Properties.MaxLength = 5
        Me.txtSupp2.Size = New System.Drawing.Size(91, 20)
        Me.txtSupp2.TabIndex = 50
        Me.txtSupp2.TabStop = False
        '
        'PB14
        '
        Me.PB14.EditValue = "0"
        Me.PB14.Location = New System.Drawing.Point(459, 34)
        Me.PB14.Name = "PB14"
        Me.PB14.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PB14.Properties.ShowTitle = True
        Me.PB14.Size = New System.Drawing.Size(105, 25)
        Me.PB14.TabIndex = 49
        '
        'ButtonEdit2
        '
        Me.ButtonEdit2.EditValue = ""
        Me.ButtonEdit2.Location = New System.Drawing.Point(176, 35)
        Me.ButtonEdit2.Name = "ButtonEdit2"
        Me.ButtonEdit2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonEdit2.Properties.Appearance.Options.UseFont = True
        Me.ButtonEdit2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ButtonEdit2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ButtonEdit2.Properties.MaxLength = 2
        Me.ButtonEdit2.Size = New System.Drawing.Size(279, 20)
        Me.ButtonEdit2.TabIndex = 46
        Me.ButtonEdit2.TabStop = False
        '
        'LabelControl15
        '
        Me.LabelControl15.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl15.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl15.Appearance.Options.UseFont = True
        Me.LabelControl15.Appearance.Options.UseForeColor = True
        Me.LabelControl15.Location = New System.Drawing.Point(14, 38)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(69, 14)
        Me.LabelControl15.TabIndex = 47
        Me.LabelControl15.Text = "Stock Awal :"
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.PanelControl1)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl2.Location = New System.Drawing.Point(0, 451)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(1290, 50)
        Me.PanelControl2.TabIndex = 51
        '
        'PanelControl1
        '
        Me.PanelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl1.Controls.Add(Me.SimpleButton2)
        Me.PanelControl1.Controls.Add(Me.SimpleButton1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelControl1.Location = New System.Drawing.Point(1052, 2)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(236, 46)
        Me.PanelControl1.TabIndex = 4
        '
        'GroupControl4
        '
        Me.GroupControl4.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl4.AppearanceCaption.Options.UseFont = True
        Me.GroupControl4.Controls.Add(Me.GroupControl2)
        Me.GroupControl4.Controls.Add(Me.GroupControl3)
        Me.GroupControl4.Controls.Add(Me.PanelControl3)
        Me.GroupControl4.Location = New System.Drawing.Point(661, 8)
        Me.GroupControl4.Name = "GroupControl4"
        Me.GroupControl4.Size = New System.Drawing.Size(599, 420)
        Me.GroupControl4.TabIndex = 52
        Me.GroupControl4.Text = "Transfer Data Stock Persediaan Akhir :"
        '
        'GroupControl5
        '
        Me.GroupControl5.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl5.AppearanceCaption.Options.UseFont = True
        Me.GroupControl5.Controls.Add(Me.PB12)
        Me.GroupControl5.Controls.Add(Me.LabelControl12)
        Me.GroupControl5.Controls.Add(Me.LabelControl11)
        Me.GroupControl5.Controls.Add(Me.txtAwalHutang)
        Me.GroupControl5.Controls.Add(Me.txtAwalPiutang)
        Me.GroupControl5.Controls.Add(Me.PB11)
        Me.GroupControl5.Location = New System.Drawing.Point(9, 334)
        Me.GroupControl5.Name = "GroupControl5"
        Me.GroupControl5.Size = New System.Drawing.Size(648, 94)
        Me.GroupControl5.TabIndex = 53
        Me.GroupControl5.Text = "Transfer Data Hutang Piutang Awal :"
        '
        'frmTransferData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1290, 501)
        Me.Controls.Add(Me.GroupControl5)
        Me.Controls.Add(Me.GroupControl4)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.PanelControl2)
        Me.Name = "frmTransferData"
        Me.Text = "Transfer Data"
        CType(Me.PB12.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAwalPiutang.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB11.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAwalHutang.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.PB10.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGudang.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTipeBayar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKlpBarang.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB9.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSalesman.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBarang.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB8.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPelanggan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSatuan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKelPelanggan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKelSupplier.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSupplier.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSupp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaSupp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB11B.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB11A.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB110.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        Me.PanelControl3.PerformLayout()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        CType(Me.PB13.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        Me.GroupControl3.PerformLayout()
        CType(Me.txtNamaSupp2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSupp2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB14.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl4.ResumeLayout(False)
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl5.ResumeLayout(False)
        Me.GroupControl5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblFaktur As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblSN As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblBarang As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PB11B As DevExpress.XtraEditors.ProgressBarControl
    Friend WithEvents PB11A As DevExpress.XtraEditors.ProgressBarControl
    Friend WithEvents PB110 As DevExpress.XtraEditors.ProgressBarControl
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents PB13 As DevExpress.XtraEditors.ProgressBarControl
    Friend WithEvents GroupControl3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
End Class
