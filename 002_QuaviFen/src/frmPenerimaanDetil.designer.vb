Partial Class frmPenerimaanDetil
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.txtSaldoPotNota = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl35 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl36 = New DevExpress.XtraEditors.LabelControl()
        Me.txtFakturPotNota = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtTotalPoin = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl33 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl34 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNominalUM = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl31 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl32 = New DevExpress.XtraEditors.LabelControl()
        Me.txtFakturUM = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNominalGiro = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl29 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl30 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNoGiro = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl28 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl27 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl26 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl25 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl24 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl23 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl22 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl21 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl20 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl()
        Me.txtPotOngKirim = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.txtPotBB = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.txtPotRefund = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.txtPotRetur = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.txtPotHarga = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.txtNamaTipeBayar = New DevExpress.XtraEditors.TextEdit()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.cmdKeluar = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSimpan = New DevExpress.XtraEditors.SimpleButton()
        Me.txtBiaya = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.txtBayar = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.txtDisc = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.txtSaldo = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaPelanggan = New DevExpress.XtraEditors.TextEdit()
        Me.txtPelanggan = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtFaktur = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtKet = New DevExpress.XtraEditors.TextEdit()
        Me.txtTipeBayar = New DevExpress.XtraEditors.ButtonEdit()
        Me.dtJTGL = New DevExpress.XtraEditors.DateEdit()
        Me.dtTgl = New DevExpress.XtraEditors.DateEdit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.txtSaldoPotNota.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFakturPotNota.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotalPoin.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNominalUM.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFakturUM.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNominalGiro.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNoGiro.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPotOngKirim.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPotBB.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPotRefund.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPotRetur.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPotHarga.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaTipeBayar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.txtBiaya.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBayar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDisc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSaldo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaPelanggan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPelanggan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFaktur.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKet.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTipeBayar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtJTGL.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtJTGL.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.txtSaldoPotNota)
        Me.GroupControl1.Controls.Add(Me.LabelControl35)
        Me.GroupControl1.Controls.Add(Me.LabelControl36)
        Me.GroupControl1.Controls.Add(Me.txtFakturPotNota)
        Me.GroupControl1.Controls.Add(Me.txtTotalPoin)
        Me.GroupControl1.Controls.Add(Me.LabelControl33)
        Me.GroupControl1.Controls.Add(Me.LabelControl34)
        Me.GroupControl1.Controls.Add(Me.txtNominalUM)
        Me.GroupControl1.Controls.Add(Me.LabelControl31)
        Me.GroupControl1.Controls.Add(Me.LabelControl32)
        Me.GroupControl1.Controls.Add(Me.txtFakturUM)
        Me.GroupControl1.Controls.Add(Me.txtNominalGiro)
        Me.GroupControl1.Controls.Add(Me.LabelControl29)
        Me.GroupControl1.Controls.Add(Me.LabelControl30)
        Me.GroupControl1.Controls.Add(Me.txtNoGiro)
        Me.GroupControl1.Controls.Add(Me.LabelControl28)
        Me.GroupControl1.Controls.Add(Me.LabelControl27)
        Me.GroupControl1.Controls.Add(Me.LabelControl26)
        Me.GroupControl1.Controls.Add(Me.LabelControl25)
        Me.GroupControl1.Controls.Add(Me.LabelControl24)
        Me.GroupControl1.Controls.Add(Me.LabelControl23)
        Me.GroupControl1.Controls.Add(Me.LabelControl22)
        Me.GroupControl1.Controls.Add(Me.LabelControl21)
        Me.GroupControl1.Controls.Add(Me.LabelControl20)
        Me.GroupControl1.Controls.Add(Me.LabelControl18)
        Me.GroupControl1.Controls.Add(Me.LabelControl17)
        Me.GroupControl1.Controls.Add(Me.LabelControl16)
        Me.GroupControl1.Controls.Add(Me.LabelControl15)
        Me.GroupControl1.Controls.Add(Me.LabelControl19)
        Me.GroupControl1.Controls.Add(Me.txtPotOngKirim)
        Me.GroupControl1.Controls.Add(Me.LabelControl13)
        Me.GroupControl1.Controls.Add(Me.txtPotBB)
        Me.GroupControl1.Controls.Add(Me.LabelControl14)
        Me.GroupControl1.Controls.Add(Me.txtPotRefund)
        Me.GroupControl1.Controls.Add(Me.LabelControl12)
        Me.GroupControl1.Controls.Add(Me.txtPotRetur)
        Me.GroupControl1.Controls.Add(Me.LabelControl11)
        Me.GroupControl1.Controls.Add(Me.txtPotHarga)
        Me.GroupControl1.Controls.Add(Me.LabelControl10)
        Me.GroupControl1.Controls.Add(Me.SimpleButton1)
        Me.GroupControl1.Controls.Add(Me.txtNamaTipeBayar)
        Me.GroupControl1.Controls.Add(Me.PanelControl2)
        Me.GroupControl1.Controls.Add(Me.txtBiaya)
        Me.GroupControl1.Controls.Add(Me.LabelControl9)
        Me.GroupControl1.Controls.Add(Me.txtBayar)
        Me.GroupControl1.Controls.Add(Me.LabelControl8)
        Me.GroupControl1.Controls.Add(Me.txtDisc)
        Me.GroupControl1.Controls.Add(Me.LabelControl7)
        Me.GroupControl1.Controls.Add(Me.txtSaldo)
        Me.GroupControl1.Controls.Add(Me.LabelControl6)
        Me.GroupControl1.Controls.Add(Me.LabelControl5)
        Me.GroupControl1.Controls.Add(Me.LabelControl4)
        Me.GroupControl1.Controls.Add(Me.LabelControl2)
        Me.GroupControl1.Controls.Add(Me.LabelControl1)
        Me.GroupControl1.Controls.Add(Me.LabelControl3)
        Me.GroupControl1.Controls.Add(Me.txtNamaPelanggan)
        Me.GroupControl1.Controls.Add(Me.txtPelanggan)
        Me.GroupControl1.Controls.Add(Me.txtFaktur)
        Me.GroupControl1.Controls.Add(Me.txtKet)
        Me.GroupControl1.Controls.Add(Me.txtTipeBayar)
        Me.GroupControl1.Controls.Add(Me.dtJTGL)
        Me.GroupControl1.Controls.Add(Me.dtTgl)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(597, 462)
        Me.GroupControl1.TabIndex = 0
        '
        'txtSaldoPotNota
        '
        Me.txtSaldoPotNota.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtSaldoPotNota.Location = New System.Drawing.Point(306, 119)
        Me.txtSaldoPotNota.Name = "txtSaldoPotNota"
        Me.txtSaldoPotNota.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaldoPotNota.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtSaldoPotNota.Properties.Appearance.Options.UseFont = True
        Me.txtSaldoPotNota.Properties.Appearance.Options.UseForeColor = True
        Me.txtSaldoPotNota.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtSaldoPotNota.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtSaldoPotNota.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Buffered
        Me.txtSaldoPotNota.Properties.MaxLength = 20
        Me.txtSaldoPotNota.Properties.NullText = "0"
        Me.txtSaldoPotNota.Properties.ReadOnly = True
        Me.txtSaldoPotNota.Size = New System.Drawing.Size(279, 20)
        Me.txtSaldoPotNota.TabIndex = 94
        Me.txtSaldoPotNota.TabStop = False
        '
        'LabelControl35
        '
        Me.LabelControl35.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl35.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl35.Appearance.Options.UseFont = True
        Me.LabelControl35.Appearance.Options.UseForeColor = True
        Me.LabelControl35.Location = New System.Drawing.Point(113, 122)
        Me.LabelControl35.Name = "LabelControl35"
        Me.LabelControl35.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl35.TabIndex = 93
        Me.LabelControl35.Text = ":"
        '
        'LabelControl36
        '
        Me.LabelControl36.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl36.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl36.Appearance.Options.UseFont = True
        Me.LabelControl36.Appearance.Options.UseForeColor = True
        Me.LabelControl36.Location = New System.Drawing.Point(14, 122)
        Me.LabelControl36.Name = "LabelControl36"
        Me.LabelControl36.Size = New System.Drawing.Size(91, 14)
        Me.LabelControl36.TabIndex = 92
        Me.LabelControl36.Text = "Faktur Pot. Nota"
        '
        'txtFakturPotNota
        '
        Me.txtFakturPotNota.EditValue = ""
        Me.txtFakturPotNota.Location = New System.Drawing.Point(123, 119)
        Me.txtFakturPotNota.Name = "txtFakturPotNota"
        Me.txtFakturPotNota.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFakturPotNota.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtFakturPotNota.Properties.Appearance.Options.UseFont = True
        Me.txtFakturPotNota.Properties.Appearance.Options.UseForeColor = True
        Me.txtFakturPotNota.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtFakturPotNota.Properties.MaxLength = 30
        Me.txtFakturPotNota.Properties.ReadOnly = True
        Me.txtFakturPotNota.Size = New System.Drawing.Size(180, 20)
        Me.txtFakturPotNota.TabIndex = 91
        '
        'txtTotalPoin
        '
        Me.txtTotalPoin.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTotalPoin.Location = New System.Drawing.Point(521, 306)
        Me.txtTotalPoin.Name = "txtTotalPoin"
        Me.txtTotalPoin.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalPoin.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtTotalPoin.Properties.Appearance.Options.UseFont = True
        Me.txtTotalPoin.Properties.Appearance.Options.UseForeColor = True
        Me.txtTotalPoin.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtTotalPoin.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtTotalPoin.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Buffered
        Me.txtTotalPoin.Properties.MaxLength = 20
        Me.txtTotalPoin.Properties.NullText = "0"
        Me.txtTotalPoin.Properties.ReadOnly = True
        Me.txtTotalPoin.Size = New System.Drawing.Size(180, 20)
        Me.txtTotalPoin.TabIndex = 90
        Me.txtTotalPoin.TabStop = False
        Me.txtTotalPoin.Visible = False
        '
        'LabelControl33
        '
        Me.LabelControl33.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl33.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl33.Appearance.Options.UseFont = True
        Me.LabelControl33.Appearance.Options.UseForeColor = True
        Me.LabelControl33.Location = New System.Drawing.Point(512, 309)
        Me.LabelControl33.Name = "LabelControl33"
        Me.LabelControl33.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl33.TabIndex = 89
        Me.LabelControl33.Text = ":"
        Me.LabelControl33.Visible = False
        '
        'LabelControl34
        '
        Me.LabelControl34.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl34.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl34.Appearance.Options.UseFont = True
        Me.LabelControl34.Appearance.Options.UseForeColor = True
        Me.LabelControl34.Location = New System.Drawing.Point(412, 309)
        Me.LabelControl34.Name = "LabelControl34"
        Me.LabelControl34.Size = New System.Drawing.Size(55, 14)
        Me.LabelControl34.TabIndex = 88
        Me.LabelControl34.Text = "Total Poin"
        Me.LabelControl34.Visible = False
        '
        'txtNominalUM
        '
        Me.txtNominalUM.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtNominalUM.Location = New System.Drawing.Point(306, 165)
        Me.txtNominalUM.Name = "txtNominalUM"
        Me.txtNominalUM.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNominalUM.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNominalUM.Properties.Appearance.Options.UseFont = True
        Me.txtNominalUM.Properties.Appearance.Options.UseForeColor = True
        Me.txtNominalUM.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtNominalUM.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtNominalUM.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Buffered
        Me.txtNominalUM.Properties.MaxLength = 20
        Me.txtNominalUM.Properties.NullText = "0"
        Me.txtNominalUM.Properties.ReadOnly = True
        Me.txtNominalUM.Size = New System.Drawing.Size(279, 20)
        Me.txtNominalUM.TabIndex = 87
        '
        'LabelControl31
        '
        Me.LabelControl31.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl31.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl31.Appearance.Options.UseFont = True
        Me.LabelControl31.Appearance.Options.UseForeColor = True
        Me.LabelControl31.Location = New System.Drawing.Point(114, 168)
        Me.LabelControl31.Name = "LabelControl31"
        Me.LabelControl31.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl31.TabIndex = 86
        Me.LabelControl31.Text = ":"
        '
        'LabelControl32
        '
        Me.LabelControl32.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl32.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl32.Appearance.Options.UseFont = True
        Me.LabelControl32.Appearance.Options.UseForeColor = True
        Me.LabelControl32.Location = New System.Drawing.Point(14, 168)
        Me.LabelControl32.Name = "LabelControl32"
        Me.LabelControl32.Size = New System.Drawing.Size(60, 14)
        Me.LabelControl32.TabIndex = 85
        Me.LabelControl32.Text = "Uang Muka"
        '
        'txtFakturUM
        '
        Me.txtFakturUM.EditValue = ""
        Me.txtFakturUM.Location = New System.Drawing.Point(123, 165)
        Me.txtFakturUM.Name = "txtFakturUM"
        Me.txtFakturUM.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFakturUM.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtFakturUM.Properties.Appearance.Options.UseFont = True
        Me.txtFakturUM.Properties.Appearance.Options.UseForeColor = True
        Me.txtFakturUM.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtFakturUM.Properties.MaxLength = 15
        Me.txtFakturUM.Size = New System.Drawing.Size(180, 20)
        Me.txtFakturUM.TabIndex = 6
        '
        'txtNominalGiro
        '
        Me.txtNominalGiro.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtNominalGiro.Location = New System.Drawing.Point(306, 142)
        Me.txtNominalGiro.Name = "txtNominalGiro"
        Me.txtNominalGiro.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNominalGiro.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNominalGiro.Properties.Appearance.Options.UseFont = True
        Me.txtNominalGiro.Properties.Appearance.Options.UseForeColor = True
        Me.txtNominalGiro.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtNominalGiro.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtNominalGiro.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Buffered
        Me.txtNominalGiro.Properties.MaxLength = 20
        Me.txtNominalGiro.Properties.NullText = "0"
        Me.txtNominalGiro.Properties.ReadOnly = True
        Me.txtNominalGiro.Size = New System.Drawing.Size(279, 20)
        Me.txtNominalGiro.TabIndex = 84
        Me.txtNominalGiro.TabStop = False
        '
        'LabelControl29
        '
        Me.LabelControl29.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl29.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl29.Appearance.Options.UseFont = True
        Me.LabelControl29.Appearance.Options.UseForeColor = True
        Me.LabelControl29.Location = New System.Drawing.Point(114, 145)
        Me.LabelControl29.Name = "LabelControl29"
        Me.LabelControl29.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl29.TabIndex = 83
        Me.LabelControl29.Text = ":"
        '
        'LabelControl30
        '
        Me.LabelControl30.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl30.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl30.Appearance.Options.UseFont = True
        Me.LabelControl30.Appearance.Options.UseForeColor = True
        Me.LabelControl30.Location = New System.Drawing.Point(14, 145)
        Me.LabelControl30.Name = "LabelControl30"
        Me.LabelControl30.Size = New System.Drawing.Size(21, 14)
        Me.LabelControl30.TabIndex = 82
        Me.LabelControl30.Text = "Giro"
        '
        'txtNoGiro
        '
        Me.txtNoGiro.EditValue = ""
        Me.txtNoGiro.Location = New System.Drawing.Point(123, 142)
        Me.txtNoGiro.Name = "txtNoGiro"
        Me.txtNoGiro.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNoGiro.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNoGiro.Properties.Appearance.Options.UseFont = True
        Me.txtNoGiro.Properties.Appearance.Options.UseForeColor = True
        Me.txtNoGiro.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtNoGiro.Properties.MaxLength = 30
        Me.txtNoGiro.Properties.ReadOnly = True
        Me.txtNoGiro.Size = New System.Drawing.Size(180, 20)
        Me.txtNoGiro.TabIndex = 5
        Me.txtNoGiro.TabStop = False
        '
        'LabelControl28
        '
        Me.LabelControl28.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl28.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl28.Appearance.Options.UseFont = True
        Me.LabelControl28.Appearance.Options.UseForeColor = True
        Me.LabelControl28.Location = New System.Drawing.Point(113, 398)
        Me.LabelControl28.Name = "LabelControl28"
        Me.LabelControl28.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl28.TabIndex = 73
        Me.LabelControl28.Text = ":"
        '
        'LabelControl27
        '
        Me.LabelControl27.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl27.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl27.Appearance.Options.UseFont = True
        Me.LabelControl27.Appearance.Options.UseForeColor = True
        Me.LabelControl27.Location = New System.Drawing.Point(113, 375)
        Me.LabelControl27.Name = "LabelControl27"
        Me.LabelControl27.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl27.TabIndex = 72
        Me.LabelControl27.Text = ":"
        '
        'LabelControl26
        '
        Me.LabelControl26.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl26.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl26.Appearance.Options.UseFont = True
        Me.LabelControl26.Appearance.Options.UseForeColor = True
        Me.LabelControl26.Location = New System.Drawing.Point(113, 352)
        Me.LabelControl26.Name = "LabelControl26"
        Me.LabelControl26.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl26.TabIndex = 71
        Me.LabelControl26.Text = ":"
        '
        'LabelControl25
        '
        Me.LabelControl25.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl25.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl25.Appearance.Options.UseFont = True
        Me.LabelControl25.Appearance.Options.UseForeColor = True
        Me.LabelControl25.Location = New System.Drawing.Point(113, 329)
        Me.LabelControl25.Name = "LabelControl25"
        Me.LabelControl25.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl25.TabIndex = 70
        Me.LabelControl25.Text = ":"
        '
        'LabelControl24
        '
        Me.LabelControl24.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl24.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl24.Appearance.Options.UseFont = True
        Me.LabelControl24.Appearance.Options.UseForeColor = True
        Me.LabelControl24.Location = New System.Drawing.Point(113, 283)
        Me.LabelControl24.Name = "LabelControl24"
        Me.LabelControl24.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl24.TabIndex = 69
        Me.LabelControl24.Text = ":"
        '
        'LabelControl23
        '
        Me.LabelControl23.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl23.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl23.Appearance.Options.UseFont = True
        Me.LabelControl23.Appearance.Options.UseForeColor = True
        Me.LabelControl23.Location = New System.Drawing.Point(113, 260)
        Me.LabelControl23.Name = "LabelControl23"
        Me.LabelControl23.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl23.TabIndex = 68
        Me.LabelControl23.Text = ":"
        '
        'LabelControl22
        '
        Me.LabelControl22.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl22.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl22.Appearance.Options.UseFont = True
        Me.LabelControl22.Appearance.Options.UseForeColor = True
        Me.LabelControl22.Location = New System.Drawing.Point(113, 306)
        Me.LabelControl22.Name = "LabelControl22"
        Me.LabelControl22.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl22.TabIndex = 68
        Me.LabelControl22.Text = ":"
        '
        'LabelControl21
        '
        Me.LabelControl21.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl21.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl21.Appearance.Options.UseFont = True
        Me.LabelControl21.Appearance.Options.UseForeColor = True
        Me.LabelControl21.Location = New System.Drawing.Point(113, 237)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl21.TabIndex = 67
        Me.LabelControl21.Text = ":"
        '
        'LabelControl20
        '
        Me.LabelControl20.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl20.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl20.Appearance.Options.UseFont = True
        Me.LabelControl20.Appearance.Options.UseForeColor = True
        Me.LabelControl20.Location = New System.Drawing.Point(113, 214)
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl20.TabIndex = 66
        Me.LabelControl20.Text = ":"
        '
        'LabelControl18
        '
        Me.LabelControl18.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl18.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl18.Appearance.Options.UseFont = True
        Me.LabelControl18.Appearance.Options.UseForeColor = True
        Me.LabelControl18.Location = New System.Drawing.Point(113, 191)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl18.TabIndex = 65
        Me.LabelControl18.Text = ":"
        '
        'LabelControl17
        '
        Me.LabelControl17.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl17.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl17.Appearance.Options.UseFont = True
        Me.LabelControl17.Appearance.Options.UseForeColor = True
        Me.LabelControl17.Location = New System.Drawing.Point(113, 99)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl17.TabIndex = 64
        Me.LabelControl17.Text = ":"
        '
        'LabelControl16
        '
        Me.LabelControl16.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl16.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl16.Appearance.Options.UseFont = True
        Me.LabelControl16.Appearance.Options.UseForeColor = True
        Me.LabelControl16.Location = New System.Drawing.Point(113, 53)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl16.TabIndex = 63
        Me.LabelControl16.Text = ":"
        '
        'LabelControl15
        '
        Me.LabelControl15.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl15.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl15.Appearance.Options.UseFont = True
        Me.LabelControl15.Appearance.Options.UseForeColor = True
        Me.LabelControl15.Location = New System.Drawing.Point(113, 30)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl15.TabIndex = 62
        Me.LabelControl15.Text = ":"
        '
        'LabelControl19
        '
        Me.LabelControl19.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl19.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl19.Appearance.Options.UseFont = True
        Me.LabelControl19.Appearance.Options.UseForeColor = True
        Me.LabelControl19.Location = New System.Drawing.Point(113, 76)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl19.TabIndex = 62
        Me.LabelControl19.Text = ":"
        '
        'txtPotOngKirim
        '
        Me.txtPotOngKirim.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtPotOngKirim.Location = New System.Drawing.Point(123, 326)
        Me.txtPotOngKirim.Name = "txtPotOngKirim"
        Me.txtPotOngKirim.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPotOngKirim.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtPotOngKirim.Properties.Appearance.Options.UseFont = True
        Me.txtPotOngKirim.Properties.Appearance.Options.UseForeColor = True
        Me.txtPotOngKirim.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtPotOngKirim.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtPotOngKirim.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Buffered
        Me.txtPotOngKirim.Properties.MaxLength = 20
        Me.txtPotOngKirim.Properties.NullText = "0"
        Me.txtPotOngKirim.Size = New System.Drawing.Size(239, 20)
        Me.txtPotOngKirim.TabIndex = 13
        '
        'LabelControl13
        '
        Me.LabelControl13.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl13.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl13.Appearance.Options.UseFont = True
        Me.LabelControl13.Appearance.Options.UseForeColor = True
        Me.LabelControl13.Location = New System.Drawing.Point(14, 329)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(56, 14)
        Me.LabelControl13.TabIndex = 61
        Me.LabelControl13.Text = "Ong. Kirim"
        '
        'txtPotBB
        '
        Me.txtPotBB.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtPotBB.Location = New System.Drawing.Point(123, 303)
        Me.txtPotBB.Name = "txtPotBB"
        Me.txtPotBB.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPotBB.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtPotBB.Properties.Appearance.Options.UseFont = True
        Me.txtPotBB.Properties.Appearance.Options.UseForeColor = True
        Me.txtPotBB.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtPotBB.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtPotBB.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Buffered
        Me.txtPotBB.Properties.MaxLength = 20
        Me.txtPotBB.Properties.NullText = "0"
        Me.txtPotBB.Size = New System.Drawing.Size(239, 20)
        Me.txtPotBB.TabIndex = 12
        '
        'LabelControl14
        '
        Me.LabelControl14.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl14.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl14.Appearance.Options.UseFont = True
        Me.LabelControl14.Appearance.Options.UseForeColor = True
        Me.LabelControl14.Location = New System.Drawing.Point(14, 306)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(45, 14)
        Me.LabelControl14.TabIndex = 59
        Me.LabelControl14.Text = "Pot. BB "
        '
        'txtPotRefund
        '
        Me.txtPotRefund.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtPotRefund.Location = New System.Drawing.Point(123, 280)
        Me.txtPotRefund.Name = "txtPotRefund"
        Me.txtPotRefund.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPotRefund.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtPotRefund.Properties.Appearance.Options.UseFont = True
        Me.txtPotRefund.Properties.Appearance.Options.UseForeColor = True
        Me.txtPotRefund.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtPotRefund.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtPotRefund.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Buffered
        Me.txtPotRefund.Properties.MaxLength = 20
        Me.txtPotRefund.Properties.NullText = "0"
        Me.txtPotRefund.Size = New System.Drawing.Size(239, 20)
        Me.txtPotRefund.TabIndex = 11
        '
        'LabelControl12
        '
        Me.LabelControl12.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl12.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl12.Appearance.Options.UseFont = True
        Me.LabelControl12.Appearance.Options.UseForeColor = True
        Me.LabelControl12.Location = New System.Drawing.Point(14, 283)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(74, 14)
        Me.LabelControl12.TabIndex = 57
        Me.LabelControl12.Text = "Pot. Refund  "
        '
        'txtPotRetur
        '
        Me.txtPotRetur.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtPotRetur.Location = New System.Drawing.Point(123, 257)
        Me.txtPotRetur.Name = "txtPotRetur"
        Me.txtPotRetur.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPotRetur.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtPotRetur.Properties.Appearance.Options.UseFont = True
        Me.txtPotRetur.Properties.Appearance.Options.UseForeColor = True
        Me.txtPotRetur.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtPotRetur.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtPotRetur.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Buffered
        Me.txtPotRetur.Properties.MaxLength = 20
        Me.txtPotRetur.Properties.NullText = "0"
        Me.txtPotRetur.Size = New System.Drawing.Size(239, 20)
        Me.txtPotRetur.TabIndex = 10
        '
        'LabelControl11
        '
        Me.LabelControl11.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl11.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl11.Appearance.Options.UseFont = True
        Me.LabelControl11.Appearance.Options.UseForeColor = True
        Me.LabelControl11.Location = New System.Drawing.Point(14, 260)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(65, 14)
        Me.LabelControl11.TabIndex = 55
        Me.LabelControl11.Text = "Pot. Retur  "
        '
        'txtPotHarga
        '
        Me.txtPotHarga.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtPotHarga.Location = New System.Drawing.Point(123, 234)
        Me.txtPotHarga.Name = "txtPotHarga"
        Me.txtPotHarga.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPotHarga.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtPotHarga.Properties.Appearance.Options.UseFont = True
        Me.txtPotHarga.Properties.Appearance.Options.UseForeColor = True
        Me.txtPotHarga.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtPotHarga.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtPotHarga.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Buffered
        Me.txtPotHarga.Properties.MaxLength = 20
        Me.txtPotHarga.Properties.NullText = "0"
        Me.txtPotHarga.Size = New System.Drawing.Size(239, 20)
        Me.txtPotHarga.TabIndex = 9
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl10.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl10.Appearance.Options.UseFont = True
        Me.LabelControl10.Appearance.Options.UseForeColor = True
        Me.LabelControl10.Location = New System.Drawing.Point(14, 237)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(62, 14)
        Me.LabelControl10.TabIndex = 53
        Me.LabelControl10.Text = "Pot. Harga "
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Appearance.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleButton1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.SimpleButton1.Appearance.Options.UseFont = True
        Me.SimpleButton1.Appearance.Options.UseForeColor = True
        Me.SimpleButton1.Location = New System.Drawing.Point(366, 50)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(101, 20)
        Me.SimpleButton1.TabIndex = 2
        Me.SimpleButton1.Text = "Pilih Banyak Faktur"
        '
        'txtNamaTipeBayar
        '
        Me.txtNamaTipeBayar.Location = New System.Drawing.Point(244, 96)
        Me.txtNamaTipeBayar.Name = "txtNamaTipeBayar"
        Me.txtNamaTipeBayar.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaTipeBayar.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaTipeBayar.Properties.Appearance.Options.UseFont = True
        Me.txtNamaTipeBayar.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaTipeBayar.Properties.MaxLength = 20
        Me.txtNamaTipeBayar.Properties.ReadOnly = True
        Me.txtNamaTipeBayar.Size = New System.Drawing.Size(341, 20)
        Me.txtNamaTipeBayar.TabIndex = 35
        Me.txtNamaTipeBayar.TabStop = False
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.cmdKeluar)
        Me.PanelControl2.Controls.Add(Me.cmdSimpan)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl2.Location = New System.Drawing.Point(2, 422)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(593, 38)
        Me.PanelControl2.TabIndex = 7
        '
        'cmdKeluar
        '
        Me.cmdKeluar.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdKeluar.Appearance.Options.UseFont = True
        Me.cmdKeluar.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.cmdKeluar.Location = New System.Drawing.Point(485, 5)
        Me.cmdKeluar.Name = "cmdKeluar"
        Me.cmdKeluar.Size = New System.Drawing.Size(103, 28)
        Me.cmdKeluar.TabIndex = 1
        Me.cmdKeluar.TabStop = False
        Me.cmdKeluar.Text = "&Keluar"
        '
        'cmdSimpan
        '
        Me.cmdSimpan.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSimpan.Appearance.Options.UseFont = True
        Me.cmdSimpan.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.cmdSimpan.Location = New System.Drawing.Point(381, 5)
        Me.cmdSimpan.Name = "cmdSimpan"
        Me.cmdSimpan.Size = New System.Drawing.Size(103, 28)
        Me.cmdSimpan.TabIndex = 0
        Me.cmdSimpan.TabStop = False
        Me.cmdSimpan.Text = "&Simpan"
        '
        'txtBiaya
        '
        Me.txtBiaya.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtBiaya.Location = New System.Drawing.Point(123, 395)
        Me.txtBiaya.Name = "txtBiaya"
        Me.txtBiaya.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBiaya.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtBiaya.Properties.Appearance.Options.UseFont = True
        Me.txtBiaya.Properties.Appearance.Options.UseForeColor = True
        Me.txtBiaya.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtBiaya.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtBiaya.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Buffered
        Me.txtBiaya.Properties.MaxLength = 20
        Me.txtBiaya.Properties.NullText = "0"
        Me.txtBiaya.Size = New System.Drawing.Size(239, 20)
        Me.txtBiaya.TabIndex = 16
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl9.Appearance.Options.UseFont = True
        Me.LabelControl9.Appearance.Options.UseForeColor = True
        Me.LabelControl9.Location = New System.Drawing.Point(14, 398)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(39, 14)
        Me.LabelControl9.TabIndex = 32
        Me.LabelControl9.Text = "Biaya   "
        '
        'txtBayar
        '
        Me.txtBayar.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtBayar.Location = New System.Drawing.Point(123, 372)
        Me.txtBayar.Name = "txtBayar"
        Me.txtBayar.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBayar.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtBayar.Properties.Appearance.Options.UseFont = True
        Me.txtBayar.Properties.Appearance.Options.UseForeColor = True
        Me.txtBayar.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtBayar.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtBayar.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Buffered
        Me.txtBayar.Properties.MaxLength = 20
        Me.txtBayar.Properties.NullText = "0"
        Me.txtBayar.Size = New System.Drawing.Size(239, 20)
        Me.txtBayar.TabIndex = 15
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl8.Appearance.Options.UseFont = True
        Me.LabelControl8.Appearance.Options.UseForeColor = True
        Me.LabelControl8.Location = New System.Drawing.Point(14, 375)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(61, 14)
        Me.LabelControl8.TabIndex = 30
        Me.LabelControl8.Text = "Nilai Bayar  "
        '
        'txtDisc
        '
        Me.txtDisc.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtDisc.Location = New System.Drawing.Point(123, 349)
        Me.txtDisc.Name = "txtDisc"
        Me.txtDisc.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDisc.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtDisc.Properties.Appearance.Options.UseFont = True
        Me.txtDisc.Properties.Appearance.Options.UseForeColor = True
        Me.txtDisc.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtDisc.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtDisc.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Buffered
        Me.txtDisc.Properties.MaxLength = 20
        Me.txtDisc.Properties.NullText = "0"
        Me.txtDisc.Properties.ReadOnly = True
        Me.txtDisc.Size = New System.Drawing.Size(239, 20)
        Me.txtDisc.TabIndex = 14
        Me.txtDisc.TabStop = False
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl7.Appearance.Options.UseFont = True
        Me.LabelControl7.Appearance.Options.UseForeColor = True
        Me.LabelControl7.Location = New System.Drawing.Point(14, 352)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(59, 14)
        Me.LabelControl7.TabIndex = 28
        Me.LabelControl7.Text = "Total Pot. "
        '
        'txtSaldo
        '
        Me.txtSaldo.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtSaldo.Location = New System.Drawing.Point(123, 211)
        Me.txtSaldo.Name = "txtSaldo"
        Me.txtSaldo.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaldo.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtSaldo.Properties.Appearance.Options.UseFont = True
        Me.txtSaldo.Properties.Appearance.Options.UseForeColor = True
        Me.txtSaldo.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtSaldo.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtSaldo.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Buffered
        Me.txtSaldo.Properties.MaxLength = 20
        Me.txtSaldo.Properties.NullText = "0"
        Me.txtSaldo.Properties.ReadOnly = True
        Me.txtSaldo.Size = New System.Drawing.Size(239, 20)
        Me.txtSaldo.TabIndex = 8
        Me.txtSaldo.TabStop = False
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.Appearance.Options.UseForeColor = True
        Me.LabelControl6.Location = New System.Drawing.Point(14, 214)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(78, 14)
        Me.LabelControl6.TabIndex = 26
        Me.LabelControl6.Text = "Saldo Piutang "
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Appearance.Options.UseForeColor = True
        Me.LabelControl5.Location = New System.Drawing.Point(14, 191)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(67, 14)
        Me.LabelControl5.TabIndex = 24
        Me.LabelControl5.Text = "Keterangan "
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Appearance.Options.UseForeColor = True
        Me.LabelControl4.Location = New System.Drawing.Point(14, 99)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(61, 14)
        Me.LabelControl4.TabIndex = 22
        Me.LabelControl4.Text = "Tipe Bayar "
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Appearance.Options.UseForeColor = True
        Me.LabelControl2.Location = New System.Drawing.Point(14, 76)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(51, 14)
        Me.LabelControl2.TabIndex = 20
        Me.LabelControl2.Text = "Tanggal  "
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Appearance.Options.UseForeColor = True
        Me.LabelControl1.Location = New System.Drawing.Point(14, 53)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(61, 14)
        Me.LabelControl1.TabIndex = 14
        Me.LabelControl1.Text = "No. Faktur "
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Appearance.Options.UseForeColor = True
        Me.LabelControl3.Location = New System.Drawing.Point(14, 30)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(60, 14)
        Me.LabelControl3.TabIndex = 11
        Me.LabelControl3.Text = "Pelanggan "
        '
        'txtNamaPelanggan
        '
        Me.txtNamaPelanggan.Location = New System.Drawing.Point(244, 27)
        Me.txtNamaPelanggan.Name = "txtNamaPelanggan"
        Me.txtNamaPelanggan.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaPelanggan.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaPelanggan.Properties.Appearance.Options.UseFont = True
        Me.txtNamaPelanggan.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaPelanggan.Properties.MaxLength = 20
        Me.txtNamaPelanggan.Properties.ReadOnly = True
        Me.txtNamaPelanggan.Size = New System.Drawing.Size(341, 20)
        Me.txtNamaPelanggan.TabIndex = 13
        Me.txtNamaPelanggan.TabStop = False
        '
        'txtPelanggan
        '
        Me.txtPelanggan.Location = New System.Drawing.Point(123, 27)
        Me.txtPelanggan.Name = "txtPelanggan"
        Me.txtPelanggan.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPelanggan.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtPelanggan.Properties.Appearance.Options.UseFont = True
        Me.txtPelanggan.Properties.Appearance.Options.UseForeColor = True
        Me.txtPelanggan.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtPelanggan.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPelanggan.Properties.MaxLength = 5
        Me.txtPelanggan.Size = New System.Drawing.Size(118, 20)
        Me.txtPelanggan.TabIndex = 0
        '
        'txtFaktur
        '
        Me.txtFaktur.EditValue = ""
        Me.txtFaktur.Location = New System.Drawing.Point(123, 50)
        Me.txtFaktur.Name = "txtFaktur"
        Me.txtFaktur.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFaktur.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtFaktur.Properties.Appearance.Options.UseFont = True
        Me.txtFaktur.Properties.Appearance.Options.UseForeColor = True
        Me.txtFaktur.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtFaktur.Properties.MaxLength = 15
        Me.txtFaktur.Size = New System.Drawing.Size(239, 20)
        Me.txtFaktur.TabIndex = 1
        '
        'txtKet
        '
        Me.txtKet.EditValue = ""
        Me.txtKet.Location = New System.Drawing.Point(123, 188)
        Me.txtKet.Name = "txtKet"
        Me.txtKet.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKet.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtKet.Properties.Appearance.Options.UseFont = True
        Me.txtKet.Properties.Appearance.Options.UseForeColor = True
        Me.txtKet.Properties.MaxLength = 100
        Me.txtKet.Size = New System.Drawing.Size(462, 20)
        Me.txtKet.TabIndex = 7
        '
        'txtTipeBayar
        '
        Me.txtTipeBayar.EditValue = ""
        Me.txtTipeBayar.Location = New System.Drawing.Point(123, 96)
        Me.txtTipeBayar.Name = "txtTipeBayar"
        Me.txtTipeBayar.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipeBayar.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtTipeBayar.Properties.Appearance.Options.UseFont = True
        Me.txtTipeBayar.Properties.Appearance.Options.UseForeColor = True
        Me.txtTipeBayar.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtTipeBayar.Properties.MaxLength = 2
        Me.txtTipeBayar.Size = New System.Drawing.Size(118, 20)
        Me.txtTipeBayar.TabIndex = 4
        '
        'dtJTGL
        '
        Me.dtJTGL.EditValue = Nothing
        Me.dtJTGL.Location = New System.Drawing.Point(244, 73)
        Me.dtJTGL.Name = "dtJTGL"
        Me.dtJTGL.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtJTGL.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.dtJTGL.Properties.Appearance.Options.UseFont = True
        Me.dtJTGL.Properties.Appearance.Options.UseForeColor = True
        Me.dtJTGL.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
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
        Me.dtJTGL.Size = New System.Drawing.Size(118, 20)
        Me.dtJTGL.TabIndex = 21
        Me.dtJTGL.TabStop = False
        '
        'dtTgl
        '
        Me.dtTgl.EditValue = Nothing
        Me.dtTgl.Location = New System.Drawing.Point(123, 73)
        Me.dtTgl.Name = "dtTgl"
        Me.dtTgl.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtTgl.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.dtTgl.Properties.Appearance.Options.UseFont = True
        Me.dtTgl.Properties.Appearance.Options.UseForeColor = True
        Me.dtTgl.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtTgl.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.dtTgl.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.dtTgl.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.dtTgl.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.dtTgl.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.Strong
        Me.dtTgl.Properties.Mask.BeepOnError = True
        Me.dtTgl.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.dtTgl.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dtTgl.Properties.MaxLength = 30
        Me.dtTgl.Properties.ReadOnly = True
        Me.dtTgl.Size = New System.Drawing.Size(118, 20)
        Me.dtTgl.TabIndex = 3
        Me.dtTgl.TabStop = False
        '
        'frmPenerimaanDetil
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(597, 462)
        Me.Controls.Add(Me.GroupControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPenerimaanDetil"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Penerimaan Detil"
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.txtSaldoPotNota.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFakturPotNota.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotalPoin.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNominalUM.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFakturUM.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNominalGiro.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNoGiro.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPotOngKirim.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPotBB.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPotRefund.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPotRetur.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPotHarga.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaTipeBayar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.txtBiaya.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBayar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDisc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSaldo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaPelanggan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPelanggan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFaktur.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKet.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTipeBayar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtJTGL.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtJTGL.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
