Partial Class frmLapRekapPiutangDagang
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.chkKecuali = New DevExpress.XtraEditors.CheckEdit()
        Me.txtNamaSalesman = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl21 = New DevExpress.XtraEditors.LabelControl()
        Me.txtSalesman = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.cboTransaksi = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl23 = New DevExpress.XtraEditors.LabelControl()
        Me.txtRef_s = New DevExpress.XtraEditors.TextEdit()
        Me.txtRef = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl24 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaPelanggan_s = New DevExpress.XtraEditors.TextEdit()
        Me.txtNamaPelanggan_d = New DevExpress.XtraEditors.TextEdit()
        Me.txtSupp_d = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.txtFaktur_d = New DevExpress.XtraEditors.ButtonEdit()
        Me.CheckEdit18 = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.CheckEdit19 = New DevExpress.XtraEditors.CheckEdit()
        Me.txtSupp_s = New DevExpress.XtraEditors.ButtonEdit()
        Me.dtTgl_d = New DevExpress.XtraEditors.DateEdit()
        Me.txtFaktur_s = New DevExpress.XtraEditors.ButtonEdit()
        Me.dtTgl_s = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.CheckEdit20 = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.txtToko = New DevExpress.XtraEditors.ButtonEdit()
        Me.CheckEdit17 = New DevExpress.XtraEditors.CheckEdit()
        Me.lblToko = New DevExpress.XtraEditors.LabelControl()
        Me.CheckEdit16 = New DevExpress.XtraEditors.CheckEdit()
        Me.txtNamaToko = New DevExpress.XtraEditors.TextEdit()
        Me.CheckEdit15 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit14 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit13 = New DevExpress.XtraEditors.CheckEdit()
        Me.cboBatasan = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.CheckEdit12 = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.CheckEdit11 = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl()
        Me.CheckEdit10 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit0 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit9 = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl()
        Me.CheckEdit8 = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.CheckEdit7 = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.CheckEdit6 = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.CheckEdit5 = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.CheckEdit4 = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.CheckEdit3 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit1 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit2 = New DevExpress.XtraEditors.CheckEdit()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.cboKriteria = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.chkBeforePeriode = New DevExpress.XtraEditors.CheckEdit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.chkKecuali.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaSalesman.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSalesman.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboTransaksi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRef_s.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRef.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaPelanggan_s.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaPelanggan_d.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSupp_d.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFaktur_d.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit18.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit19.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSupp_s.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl_d.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl_d.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFaktur_s.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl_s.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl_s.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit20.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtToko.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit17.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit16.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaToko.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit15.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit14.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit13.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboBatasan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit12.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit11.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit10.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit0.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit9.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit8.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.cboKriteria.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkBeforePeriode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.GroupControl1.Controls.Add(Me.cboKriteria)
        Me.GroupControl1.Controls.Add(Me.LabelControl10)
        Me.GroupControl1.Controls.Add(Me.chkBeforePeriode)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(883, 473)
        Me.GroupControl1.TabIndex = 4
        Me.GroupControl1.Text = "Laporan Rekap Piutang Dagang"
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.chkKecuali)
        Me.PanelControl2.Controls.Add(Me.txtNamaSalesman)
        Me.PanelControl2.Controls.Add(Me.LabelControl21)
        Me.PanelControl2.Controls.Add(Me.txtSalesman)
        Me.PanelControl2.Controls.Add(Me.LabelControl8)
        Me.PanelControl2.Controls.Add(Me.cboTransaksi)
        Me.PanelControl2.Controls.Add(Me.LabelControl23)
        Me.PanelControl2.Controls.Add(Me.txtRef_s)
        Me.PanelControl2.Controls.Add(Me.txtRef)
        Me.PanelControl2.Controls.Add(Me.LabelControl24)
        Me.PanelControl2.Controls.Add(Me.txtNamaPelanggan_s)
        Me.PanelControl2.Controls.Add(Me.txtNamaPelanggan_d)
        Me.PanelControl2.Controls.Add(Me.txtSupp_d)
        Me.PanelControl2.Controls.Add(Me.LabelControl6)
        Me.PanelControl2.Controls.Add(Me.txtFaktur_d)
        Me.PanelControl2.Controls.Add(Me.CheckEdit18)
        Me.PanelControl2.Controls.Add(Me.LabelControl4)
        Me.PanelControl2.Controls.Add(Me.LabelControl5)
        Me.PanelControl2.Controls.Add(Me.LabelControl1)
        Me.PanelControl2.Controls.Add(Me.CheckEdit19)
        Me.PanelControl2.Controls.Add(Me.txtSupp_s)
        Me.PanelControl2.Controls.Add(Me.dtTgl_d)
        Me.PanelControl2.Controls.Add(Me.txtFaktur_s)
        Me.PanelControl2.Controls.Add(Me.dtTgl_s)
        Me.PanelControl2.Controls.Add(Me.LabelControl3)
        Me.PanelControl2.Controls.Add(Me.CheckEdit20)
        Me.PanelControl2.Controls.Add(Me.LabelControl2)
        Me.PanelControl2.Controls.Add(Me.LabelControl15)
        Me.PanelControl2.Controls.Add(Me.txtToko)
        Me.PanelControl2.Controls.Add(Me.CheckEdit17)
        Me.PanelControl2.Controls.Add(Me.lblToko)
        Me.PanelControl2.Controls.Add(Me.CheckEdit16)
        Me.PanelControl2.Controls.Add(Me.txtNamaToko)
        Me.PanelControl2.Controls.Add(Me.CheckEdit15)
        Me.PanelControl2.Controls.Add(Me.CheckEdit14)
        Me.PanelControl2.Controls.Add(Me.CheckEdit13)
        Me.PanelControl2.Controls.Add(Me.cboBatasan)
        Me.PanelControl2.Controls.Add(Me.CheckEdit12)
        Me.PanelControl2.Controls.Add(Me.LabelControl9)
        Me.PanelControl2.Controls.Add(Me.CheckEdit11)
        Me.PanelControl2.Controls.Add(Me.LabelControl19)
        Me.PanelControl2.Controls.Add(Me.CheckEdit10)
        Me.PanelControl2.Controls.Add(Me.CheckEdit0)
        Me.PanelControl2.Controls.Add(Me.CheckEdit9)
        Me.PanelControl2.Controls.Add(Me.LabelControl18)
        Me.PanelControl2.Controls.Add(Me.CheckEdit8)
        Me.PanelControl2.Controls.Add(Me.LabelControl17)
        Me.PanelControl2.Controls.Add(Me.CheckEdit7)
        Me.PanelControl2.Controls.Add(Me.LabelControl13)
        Me.PanelControl2.Controls.Add(Me.CheckEdit6)
        Me.PanelControl2.Controls.Add(Me.LabelControl11)
        Me.PanelControl2.Controls.Add(Me.CheckEdit5)
        Me.PanelControl2.Controls.Add(Me.LabelControl12)
        Me.PanelControl2.Controls.Add(Me.CheckEdit4)
        Me.PanelControl2.Controls.Add(Me.LabelControl14)
        Me.PanelControl2.Controls.Add(Me.CheckEdit3)
        Me.PanelControl2.Controls.Add(Me.CheckEdit1)
        Me.PanelControl2.Controls.Add(Me.CheckEdit2)
        Me.PanelControl2.Location = New System.Drawing.Point(12, 30)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(527, 395)
        Me.PanelControl2.TabIndex = 125
        '
        'chkKecuali
        '
        Me.chkKecuali.Location = New System.Drawing.Point(455, 56)
        Me.chkKecuali.Name = "chkKecuali"
        Me.chkKecuali.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkKecuali.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.chkKecuali.Properties.Appearance.Options.UseFont = True
        Me.chkKecuali.Properties.Appearance.Options.UseForeColor = True
        Me.chkKecuali.Properties.Caption = "Kecuali"
        Me.chkKecuali.Size = New System.Drawing.Size(81, 19)
        Me.chkKecuali.TabIndex = 172
        '
        'txtNamaSalesman
        '
        Me.txtNamaSalesman.Location = New System.Drawing.Point(225, 56)
        Me.txtNamaSalesman.Name = "txtNamaSalesman"
        Me.txtNamaSalesman.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaSalesman.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaSalesman.Properties.Appearance.Options.UseFont = True
        Me.txtNamaSalesman.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaSalesman.Properties.MaxLength = 20
        Me.txtNamaSalesman.Properties.ReadOnly = True
        Me.txtNamaSalesman.Size = New System.Drawing.Size(223, 20)
        Me.txtNamaSalesman.TabIndex = 171
        Me.txtNamaSalesman.TabStop = False
        '
        'LabelControl21
        '
        Me.LabelControl21.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl21.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl21.Appearance.Options.UseFont = True
        Me.LabelControl21.Appearance.Options.UseForeColor = True
        Me.LabelControl21.Location = New System.Drawing.Point(14, 58)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Size = New System.Drawing.Size(58, 14)
        Me.LabelControl21.TabIndex = 170
        Me.LabelControl21.Text = "Salesman :"
        '
        'txtSalesman
        '
        Me.txtSalesman.Location = New System.Drawing.Point(114, 56)
        Me.txtSalesman.Name = "txtSalesman"
        Me.txtSalesman.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSalesman.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtSalesman.Properties.Appearance.Options.UseFont = True
        Me.txtSalesman.Properties.Appearance.Options.UseForeColor = True
        Me.txtSalesman.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtSalesman.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSalesman.Properties.MaxLength = 5
        Me.txtSalesman.Size = New System.Drawing.Size(107, 20)
        Me.txtSalesman.TabIndex = 2
        Me.txtSalesman.TabStop = False
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl8.Appearance.Options.UseFont = True
        Me.LabelControl8.Appearance.Options.UseForeColor = True
        Me.LabelControl8.Location = New System.Drawing.Point(14, 346)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(57, 14)
        Me.LabelControl8.TabIndex = 168
        Me.LabelControl8.Text = "Transaksi :"
        '
        'cboTransaksi
        '
        Me.cboTransaksi.EditValue = "1. Semua Transaksi"
        Me.cboTransaksi.Location = New System.Drawing.Point(114, 343)
        Me.cboTransaksi.Name = "cboTransaksi"
        Me.cboTransaksi.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTransaksi.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cboTransaksi.Properties.Appearance.Options.UseFont = True
        Me.cboTransaksi.Properties.Appearance.Options.UseForeColor = True
        Me.cboTransaksi.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboTransaksi.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cboTransaksi.Properties.DisplayFormat.FormatString = "d"
        Me.cboTransaksi.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.cboTransaksi.Properties.EditFormat.FormatString = "d"
        Me.cboTransaksi.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.cboTransaksi.Properties.Items.AddRange(New Object() {"1. Semua Transaksi", "2. Hanya Penjualan"})
        Me.cboTransaksi.Properties.MaxLength = 5
        Me.cboTransaksi.Size = New System.Drawing.Size(181, 20)
        Me.cboTransaksi.TabIndex = 167
        '
        'LabelControl23
        '
        Me.LabelControl23.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl23.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl23.Appearance.Options.UseFont = True
        Me.LabelControl23.Appearance.Options.UseForeColor = True
        Me.LabelControl23.Location = New System.Drawing.Point(305, 321)
        Me.LabelControl23.Name = "LabelControl23"
        Me.LabelControl23.Size = New System.Drawing.Size(17, 14)
        Me.LabelControl23.TabIndex = 166
        Me.LabelControl23.Text = "s/d"
        '
        'txtRef_s
        '
        Me.txtRef_s.Location = New System.Drawing.Point(333, 319)
        Me.txtRef_s.Name = "txtRef_s"
        Me.txtRef_s.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRef_s.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtRef_s.Properties.Appearance.Options.UseFont = True
        Me.txtRef_s.Properties.Appearance.Options.UseForeColor = True
        Me.txtRef_s.Properties.MaxLength = 50
        Me.txtRef_s.Size = New System.Drawing.Size(181, 20)
        Me.txtRef_s.TabIndex = 165
        Me.txtRef_s.TabStop = False
        '
        'txtRef
        '
        Me.txtRef.Location = New System.Drawing.Point(114, 319)
        Me.txtRef.Name = "txtRef"
        Me.txtRef.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRef.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtRef.Properties.Appearance.Options.UseFont = True
        Me.txtRef.Properties.Appearance.Options.UseForeColor = True
        Me.txtRef.Properties.MaxLength = 50
        Me.txtRef.Size = New System.Drawing.Size(181, 20)
        Me.txtRef.TabIndex = 164
        Me.txtRef.TabStop = False
        '
        'LabelControl24
        '
        Me.LabelControl24.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl24.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl24.Appearance.Options.UseFont = True
        Me.LabelControl24.Appearance.Options.UseForeColor = True
        Me.LabelControl24.Location = New System.Drawing.Point(14, 322)
        Me.LabelControl24.Name = "LabelControl24"
        Me.LabelControl24.Size = New System.Drawing.Size(26, 14)
        Me.LabelControl24.TabIndex = 163
        Me.LabelControl24.Text = "Ref :"
        '
        'txtNamaPelanggan_s
        '
        Me.txtNamaPelanggan_s.Location = New System.Drawing.Point(225, 32)
        Me.txtNamaPelanggan_s.Name = "txtNamaPelanggan_s"
        Me.txtNamaPelanggan_s.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaPelanggan_s.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaPelanggan_s.Properties.Appearance.Options.UseFont = True
        Me.txtNamaPelanggan_s.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaPelanggan_s.Properties.ReadOnly = True
        Me.txtNamaPelanggan_s.Size = New System.Drawing.Size(289, 20)
        Me.txtNamaPelanggan_s.TabIndex = 130
        '
        'txtNamaPelanggan_d
        '
        Me.txtNamaPelanggan_d.Location = New System.Drawing.Point(225, 8)
        Me.txtNamaPelanggan_d.Name = "txtNamaPelanggan_d"
        Me.txtNamaPelanggan_d.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaPelanggan_d.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaPelanggan_d.Properties.Appearance.Options.UseFont = True
        Me.txtNamaPelanggan_d.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaPelanggan_d.Properties.ReadOnly = True
        Me.txtNamaPelanggan_d.Size = New System.Drawing.Size(289, 20)
        Me.txtNamaPelanggan_d.TabIndex = 129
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
        Me.txtSupp_d.Size = New System.Drawing.Size(107, 20)
        Me.txtSupp_d.TabIndex = 0
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.Appearance.Options.UseForeColor = True
        Me.LabelControl6.Location = New System.Drawing.Point(14, 106)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(51, 14)
        Me.LabelControl6.TabIndex = 19
        Me.LabelControl6.Text = "Tanggal :"
        '
        'txtFaktur_d
        '
        Me.txtFaktur_d.EditValue = ""
        Me.txtFaktur_d.Location = New System.Drawing.Point(114, 80)
        Me.txtFaktur_d.Name = "txtFaktur_d"
        Me.txtFaktur_d.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFaktur_d.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtFaktur_d.Properties.Appearance.Options.UseFont = True
        Me.txtFaktur_d.Properties.Appearance.Options.UseForeColor = True
        Me.txtFaktur_d.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtFaktur_d.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFaktur_d.Properties.MaxLength = 50
        Me.txtFaktur_d.Size = New System.Drawing.Size(181, 20)
        Me.txtFaktur_d.TabIndex = 3
        '
        'CheckEdit18
        '
        Me.CheckEdit18.Location = New System.Drawing.Point(289, 248)
        Me.CheckEdit18.Name = "CheckEdit18"
        Me.CheckEdit18.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit18.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit18.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit18.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit18.Properties.Caption = ""
        Me.CheckEdit18.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit18.TabIndex = 124
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Appearance.Options.UseForeColor = True
        Me.LabelControl4.Location = New System.Drawing.Point(14, 10)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(64, 14)
        Me.LabelControl4.TabIndex = 11
        Me.LabelControl4.Text = "Pelanggan :"
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Appearance.Options.UseForeColor = True
        Me.LabelControl5.Location = New System.Drawing.Point(304, 106)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(17, 14)
        Me.LabelControl5.TabIndex = 21
        Me.LabelControl5.Text = "s/d"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Appearance.Options.UseForeColor = True
        Me.LabelControl1.Location = New System.Drawing.Point(14, 82)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(61, 14)
        Me.LabelControl1.TabIndex = 13
        Me.LabelControl1.Text = "No Faktur :"
        '
        'CheckEdit19
        '
        Me.CheckEdit19.Location = New System.Drawing.Point(289, 272)
        Me.CheckEdit19.Name = "CheckEdit19"
        Me.CheckEdit19.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit19.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit19.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit19.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit19.Properties.Caption = ""
        Me.CheckEdit19.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit19.TabIndex = 123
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
        Me.txtSupp_s.Size = New System.Drawing.Size(107, 20)
        Me.txtSupp_s.TabIndex = 1
        '
        'dtTgl_d
        '
        Me.dtTgl_d.EditValue = ""
        Me.dtTgl_d.Location = New System.Drawing.Point(114, 104)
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
        Me.dtTgl_d.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.Strong
        Me.dtTgl_d.Properties.Mask.BeepOnError = True
        Me.dtTgl_d.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.dtTgl_d.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dtTgl_d.Properties.MaxLength = 30
        Me.dtTgl_d.Size = New System.Drawing.Size(181, 20)
        Me.dtTgl_d.TabIndex = 5
        '
        'txtFaktur_s
        '
        Me.txtFaktur_s.EditValue = ""
        Me.txtFaktur_s.Location = New System.Drawing.Point(333, 80)
        Me.txtFaktur_s.Name = "txtFaktur_s"
        Me.txtFaktur_s.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFaktur_s.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtFaktur_s.Properties.Appearance.Options.UseFont = True
        Me.txtFaktur_s.Properties.Appearance.Options.UseForeColor = True
        Me.txtFaktur_s.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtFaktur_s.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFaktur_s.Properties.MaxLength = 50
        Me.txtFaktur_s.Size = New System.Drawing.Size(181, 20)
        Me.txtFaktur_s.TabIndex = 4
        '
        'dtTgl_s
        '
        Me.dtTgl_s.EditValue = ""
        Me.dtTgl_s.Location = New System.Drawing.Point(333, 104)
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
        Me.dtTgl_s.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.Strong
        Me.dtTgl_s.Properties.Mask.BeepOnError = True
        Me.dtTgl_s.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.dtTgl_s.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dtTgl_s.Properties.MaxLength = 30
        Me.dtTgl_s.Size = New System.Drawing.Size(181, 20)
        Me.dtTgl_s.TabIndex = 6
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Appearance.Options.UseForeColor = True
        Me.LabelControl3.Location = New System.Drawing.Point(14, 34)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(85, 14)
        Me.LabelControl3.TabIndex = 15
        Me.LabelControl3.Text = "s/d Pelanggan :"
        '
        'CheckEdit20
        '
        Me.CheckEdit20.Location = New System.Drawing.Point(289, 296)
        Me.CheckEdit20.Name = "CheckEdit20"
        Me.CheckEdit20.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit20.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit20.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit20.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit20.Properties.Caption = ""
        Me.CheckEdit20.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit20.TabIndex = 122
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Appearance.Options.UseForeColor = True
        Me.LabelControl2.Location = New System.Drawing.Point(304, 82)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(17, 14)
        Me.LabelControl2.TabIndex = 17
        Me.LabelControl2.Text = "s/d"
        '
        'LabelControl15
        '
        Me.LabelControl15.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl15.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl15.Appearance.Options.UseFont = True
        Me.LabelControl15.Appearance.Options.UseForeColor = True
        Me.LabelControl15.Location = New System.Drawing.Point(139, 202)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(50, 14)
        Me.LabelControl15.TabIndex = 121
        Me.LabelControl15.Text = "Salesman"
        '
        'txtToko
        '
        Me.txtToko.Location = New System.Drawing.Point(114, 367)
        Me.txtToko.Name = "txtToko"
        Me.txtToko.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtToko.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtToko.Properties.Appearance.Options.UseFont = True
        Me.txtToko.Properties.Appearance.Options.UseForeColor = True
        Me.txtToko.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtToko.Properties.MaxLength = 2
        Me.txtToko.Size = New System.Drawing.Size(51, 20)
        Me.txtToko.TabIndex = 6
        '
        'CheckEdit17
        '
        Me.CheckEdit17.Location = New System.Drawing.Point(289, 224)
        Me.CheckEdit17.Name = "CheckEdit17"
        Me.CheckEdit17.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit17.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit17.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit17.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit17.Properties.Caption = ""
        Me.CheckEdit17.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit17.TabIndex = 113
        '
        'lblToko
        '
        Me.lblToko.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblToko.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblToko.Appearance.Options.UseFont = True
        Me.lblToko.Appearance.Options.UseForeColor = True
        Me.lblToko.Location = New System.Drawing.Point(14, 370)
        Me.lblToko.Name = "lblToko"
        Me.lblToko.Size = New System.Drawing.Size(36, 14)
        Me.lblToko.TabIndex = 30
        Me.lblToko.Text = "Toko :"
        '
        'CheckEdit16
        '
        Me.CheckEdit16.Location = New System.Drawing.Point(289, 200)
        Me.CheckEdit16.Name = "CheckEdit16"
        Me.CheckEdit16.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit16.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit16.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit16.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit16.Properties.Caption = ""
        Me.CheckEdit16.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit16.TabIndex = 112
        '
        'txtNamaToko
        '
        Me.txtNamaToko.Location = New System.Drawing.Point(171, 367)
        Me.txtNamaToko.Name = "txtNamaToko"
        Me.txtNamaToko.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaToko.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaToko.Properties.Appearance.Options.UseFont = True
        Me.txtNamaToko.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaToko.Properties.MaxLength = 20
        Me.txtNamaToko.Properties.ReadOnly = True
        Me.txtNamaToko.Size = New System.Drawing.Size(343, 20)
        Me.txtNamaToko.TabIndex = 31
        '
        'CheckEdit15
        '
        Me.CheckEdit15.Location = New System.Drawing.Point(289, 176)
        Me.CheckEdit15.Name = "CheckEdit15"
        Me.CheckEdit15.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit15.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit15.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit15.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit15.Properties.Caption = ""
        Me.CheckEdit15.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit15.TabIndex = 111
        '
        'CheckEdit14
        '
        Me.CheckEdit14.Location = New System.Drawing.Point(289, 152)
        Me.CheckEdit14.Name = "CheckEdit14"
        Me.CheckEdit14.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit14.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit14.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit14.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit14.Properties.Caption = ""
        Me.CheckEdit14.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit14.TabIndex = 110
        '
        'CheckEdit13
        '
        Me.CheckEdit13.Location = New System.Drawing.Point(250, 296)
        Me.CheckEdit13.Name = "CheckEdit13"
        Me.CheckEdit13.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit13.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit13.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit13.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit13.Properties.Caption = ""
        Me.CheckEdit13.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit13.TabIndex = 109
        '
        'cboBatasan
        '
        Me.cboBatasan.EditValue = "4. Out Standing + Saldo Awal"
        Me.cboBatasan.Location = New System.Drawing.Point(114, 128)
        Me.cboBatasan.Name = "cboBatasan"
        Me.cboBatasan.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBatasan.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cboBatasan.Properties.Appearance.Options.UseFont = True
        Me.cboBatasan.Properties.Appearance.Options.UseForeColor = True
        Me.cboBatasan.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboBatasan.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cboBatasan.Properties.DisplayFormat.FormatString = "d"
        Me.cboBatasan.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.cboBatasan.Properties.EditFormat.FormatString = "d"
        Me.cboBatasan.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.cboBatasan.Properties.Items.AddRange(New Object() {"1. Semua", "2. Saldo Awal", "3. Out Standing", "4. Out Standing + Saldo Awal", "5. Lunas"})
        Me.cboBatasan.Properties.MaxLength = 5
        Me.cboBatasan.Size = New System.Drawing.Size(220, 20)
        Me.cboBatasan.TabIndex = 7
        '
        'CheckEdit12
        '
        Me.CheckEdit12.Location = New System.Drawing.Point(250, 272)
        Me.CheckEdit12.Name = "CheckEdit12"
        Me.CheckEdit12.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit12.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit12.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit12.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit12.Properties.Caption = ""
        Me.CheckEdit12.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit12.TabIndex = 108
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl9.Appearance.Options.UseFont = True
        Me.LabelControl9.Appearance.Options.UseForeColor = True
        Me.LabelControl9.Location = New System.Drawing.Point(13, 130)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(50, 14)
        Me.LabelControl9.TabIndex = 41
        Me.LabelControl9.Text = "Batasan :"
        '
        'CheckEdit11
        '
        Me.CheckEdit11.Location = New System.Drawing.Point(250, 248)
        Me.CheckEdit11.Name = "CheckEdit11"
        Me.CheckEdit11.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit11.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit11.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit11.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit11.Properties.Caption = ""
        Me.CheckEdit11.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit11.TabIndex = 107
        '
        'LabelControl19
        '
        Me.LabelControl19.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl19.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl19.Appearance.Options.UseFont = True
        Me.LabelControl19.Appearance.Options.UseForeColor = True
        Me.LabelControl19.Location = New System.Drawing.Point(14, 150)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(74, 14)
        Me.LabelControl19.TabIndex = 114
        Me.LabelControl19.Text = "Rekapitulasi  :"
        '
        'CheckEdit10
        '
        Me.CheckEdit10.Location = New System.Drawing.Point(250, 224)
        Me.CheckEdit10.Name = "CheckEdit10"
        Me.CheckEdit10.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit10.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit10.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit10.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit10.Properties.Caption = ""
        Me.CheckEdit10.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit10.TabIndex = 106
        '
        'CheckEdit0
        '
        Me.CheckEdit0.Location = New System.Drawing.Point(112, 152)
        Me.CheckEdit0.Name = "CheckEdit0"
        Me.CheckEdit0.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit0.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit0.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit0.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit0.Properties.Caption = ""
        Me.CheckEdit0.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit0.TabIndex = 96
        '
        'CheckEdit9
        '
        Me.CheckEdit9.Location = New System.Drawing.Point(250, 200)
        Me.CheckEdit9.Name = "CheckEdit9"
        Me.CheckEdit9.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit9.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit9.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit9.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit9.Properties.Caption = ""
        Me.CheckEdit9.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit9.TabIndex = 105
        '
        'LabelControl18
        '
        Me.LabelControl18.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl18.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl18.Appearance.Options.UseFont = True
        Me.LabelControl18.Appearance.Options.UseForeColor = True
        Me.LabelControl18.Location = New System.Drawing.Point(139, 154)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(60, 14)
        Me.LabelControl18.TabIndex = 115
        Me.LabelControl18.Text = "Pelanggan "
        '
        'CheckEdit8
        '
        Me.CheckEdit8.Location = New System.Drawing.Point(250, 176)
        Me.CheckEdit8.Name = "CheckEdit8"
        Me.CheckEdit8.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit8.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit8.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit8.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit8.Properties.Caption = ""
        Me.CheckEdit8.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit8.TabIndex = 104
        '
        'LabelControl17
        '
        Me.LabelControl17.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl17.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl17.Appearance.Options.UseFont = True
        Me.LabelControl17.Appearance.Options.UseForeColor = True
        Me.LabelControl17.Location = New System.Drawing.Point(139, 178)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(54, 14)
        Me.LabelControl17.TabIndex = 116
        Me.LabelControl17.Text = "Kelompok"
        '
        'CheckEdit7
        '
        Me.CheckEdit7.Location = New System.Drawing.Point(250, 152)
        Me.CheckEdit7.Name = "CheckEdit7"
        Me.CheckEdit7.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit7.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit7.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit7.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit7.Properties.Caption = ""
        Me.CheckEdit7.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit7.TabIndex = 103
        '
        'LabelControl13
        '
        Me.LabelControl13.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl13.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl13.Appearance.Options.UseFont = True
        Me.LabelControl13.Appearance.Options.UseForeColor = True
        Me.LabelControl13.Location = New System.Drawing.Point(139, 226)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(34, 14)
        Me.LabelControl13.TabIndex = 117
        Me.LabelControl13.Text = "Faktur"
        '
        'CheckEdit6
        '
        Me.CheckEdit6.Location = New System.Drawing.Point(112, 296)
        Me.CheckEdit6.Name = "CheckEdit6"
        Me.CheckEdit6.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit6.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit6.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit6.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit6.Properties.Caption = ""
        Me.CheckEdit6.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit6.TabIndex = 102
        '
        'LabelControl11
        '
        Me.LabelControl11.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl11.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl11.Appearance.Options.UseFont = True
        Me.LabelControl11.Appearance.Options.UseForeColor = True
        Me.LabelControl11.Location = New System.Drawing.Point(139, 247)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(22, 14)
        Me.LabelControl11.TabIndex = 118
        Me.LabelControl11.Text = "Ref."
        '
        'CheckEdit5
        '
        Me.CheckEdit5.Location = New System.Drawing.Point(112, 272)
        Me.CheckEdit5.Name = "CheckEdit5"
        Me.CheckEdit5.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit5.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit5.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit5.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit5.Properties.Caption = ""
        Me.CheckEdit5.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit5.TabIndex = 101
        '
        'LabelControl12
        '
        Me.LabelControl12.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl12.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl12.Appearance.Options.UseFont = True
        Me.LabelControl12.Appearance.Options.UseForeColor = True
        Me.LabelControl12.Location = New System.Drawing.Point(139, 274)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(43, 14)
        Me.LabelControl12.TabIndex = 119
        Me.LabelControl12.Text = "Tanggal"
        '
        'CheckEdit4
        '
        Me.CheckEdit4.Location = New System.Drawing.Point(112, 248)
        Me.CheckEdit4.Name = "CheckEdit4"
        Me.CheckEdit4.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit4.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit4.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit4.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit4.Properties.Caption = ""
        Me.CheckEdit4.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit4.TabIndex = 100
        '
        'LabelControl14
        '
        Me.LabelControl14.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl14.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl14.Appearance.Options.UseFont = True
        Me.LabelControl14.Appearance.Options.UseForeColor = True
        Me.LabelControl14.Location = New System.Drawing.Point(139, 298)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(73, 14)
        Me.LabelControl14.TabIndex = 120
        Me.LabelControl14.Text = "Jatuh Tempo"
        '
        'CheckEdit3
        '
        Me.CheckEdit3.Location = New System.Drawing.Point(112, 224)
        Me.CheckEdit3.Name = "CheckEdit3"
        Me.CheckEdit3.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit3.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit3.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit3.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit3.Properties.Caption = ""
        Me.CheckEdit3.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit3.TabIndex = 99
        '
        'CheckEdit1
        '
        Me.CheckEdit1.Location = New System.Drawing.Point(112, 176)
        Me.CheckEdit1.Name = "CheckEdit1"
        Me.CheckEdit1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit1.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit1.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit1.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit1.Properties.Caption = ""
        Me.CheckEdit1.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit1.TabIndex = 97
        '
        'CheckEdit2
        '
        Me.CheckEdit2.Location = New System.Drawing.Point(112, 200)
        Me.CheckEdit2.Name = "CheckEdit2"
        Me.CheckEdit2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit2.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit2.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit2.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit2.Properties.Caption = ""
        Me.CheckEdit2.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit2.TabIndex = 98
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.SimpleButton2)
        Me.PanelControl1.Controls.Add(Me.SimpleButton1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl1.Location = New System.Drawing.Point(2, 431)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(879, 40)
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
        'cboKriteria
        '
        Me.cboKriteria.EditValue = "1. Tanggal"
        Me.cboKriteria.Location = New System.Drawing.Point(711, 72)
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
        Me.cboKriteria.Visible = False
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl10.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl10.Appearance.Options.UseFont = True
        Me.LabelControl10.Appearance.Options.UseForeColor = True
        Me.LabelControl10.Location = New System.Drawing.Point(592, 72)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(45, 14)
        Me.LabelControl10.TabIndex = 39
        Me.LabelControl10.Text = "Kriteria :"
        Me.LabelControl10.Visible = False
        '
        'chkBeforePeriode
        '
        Me.chkBeforePeriode.Location = New System.Drawing.Point(590, 102)
        Me.chkBeforePeriode.Name = "chkBeforePeriode"
        Me.chkBeforePeriode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBeforePeriode.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.chkBeforePeriode.Properties.Appearance.Options.UseFont = True
        Me.chkBeforePeriode.Properties.Appearance.Options.UseForeColor = True
        Me.chkBeforePeriode.Properties.Caption = "Tampilkan Periode sebelumnya yang belum lunas"
        Me.chkBeforePeriode.Size = New System.Drawing.Size(402, 19)
        Me.chkBeforePeriode.TabIndex = 131
        Me.chkBeforePeriode.Visible = False
        '
        'frmLapRekapPiutangDagang
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(883, 473)
        Me.Controls.Add(Me.GroupControl1)
        Me.KeyPreview = True
        Me.Name = "frmLapRekapPiutangDagang"
        Me.Text = "Laporan Rekap Piutang Dagang"
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.PanelControl2.PerformLayout()
        CType(Me.chkKecuali.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaSalesman.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSalesman.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboTransaksi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRef_s.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRef.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaPelanggan_s.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaPelanggan_d.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSupp_d.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFaktur_d.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit18.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit19.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSupp_s.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl_d.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl_d.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFaktur_s.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl_s.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl_s.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit20.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtToko.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit17.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit16.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaToko.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit15.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit14.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit13.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboBatasan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit12.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit11.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit10.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit0.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit9.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit8.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.cboKriteria.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkBeforePeriode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
