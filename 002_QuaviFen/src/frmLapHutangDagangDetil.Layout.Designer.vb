Partial Class frmLapHutangDagangDetil
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PanelControl4 = New DevExpress.XtraEditors.PanelControl()
        Me.chkMerah = New DevExpress.XtraEditors.CheckEdit()
        Me.cboTransaksi = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl20 = New DevExpress.XtraEditors.LabelControl()
        Me.chkKecuali = New DevExpress.XtraEditors.CheckEdit()
        Me.txtRef = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaSupp_s = New DevExpress.XtraEditors.TextEdit()
        Me.txtNamaSupp_d = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.chkKecualiRetur = New DevExpress.XtraEditors.CheckEdit()
        Me.dtTgl_d = New DevExpress.XtraEditors.DateEdit()
        Me.dtTgl_s = New DevExpress.XtraEditors.DateEdit()
        Me.txtSupp_d = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.cboBatasan = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.txtFaktur_d = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaToko = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.lblToko = New DevExpress.XtraEditors.LabelControl()
        Me.txtSupp_s = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtToko = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtFaktur_s = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.cboPerincian = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.cboKriteria = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl4.SuspendLayout()
        CType(Me.chkMerah.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboTransaksi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkKecuali.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRef.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaSupp_s.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaSupp_d.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkKecualiRetur.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl_d.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl_d.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl_s.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl_s.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSupp_d.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboBatasan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFaktur_d.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaToko.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSupp_s.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtToko.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFaktur_s.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboPerincian.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboKriteria.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelControl4
        '
        Me.PanelControl4.Controls.Add(Me.chkMerah)
        Me.PanelControl4.Controls.Add(Me.cboTransaksi)
        Me.PanelControl4.Controls.Add(Me.LabelControl20)
        Me.PanelControl4.Controls.Add(Me.chkKecuali)
        Me.PanelControl4.Controls.Add(Me.txtRef)
        Me.PanelControl4.Controls.Add(Me.LabelControl3)
        Me.PanelControl4.Controls.Add(Me.txtNamaSupp_s)
        Me.PanelControl4.Controls.Add(Me.txtNamaSupp_d)
        Me.PanelControl4.Controls.Add(Me.LabelControl7)
        Me.PanelControl4.Controls.Add(Me.chkKecualiRetur)
        Me.PanelControl4.Controls.Add(Me.dtTgl_d)
        Me.PanelControl4.Controls.Add(Me.dtTgl_s)
        Me.PanelControl4.Controls.Add(Me.txtSupp_d)
        Me.PanelControl4.Controls.Add(Me.LabelControl6)
        Me.PanelControl4.Controls.Add(Me.LabelControl9)
        Me.PanelControl4.Controls.Add(Me.LabelControl5)
        Me.PanelControl4.Controls.Add(Me.cboBatasan)
        Me.PanelControl4.Controls.Add(Me.txtFaktur_d)
        Me.PanelControl4.Controls.Add(Me.LabelControl4)
        Me.PanelControl4.Controls.Add(Me.txtNamaToko)
        Me.PanelControl4.Controls.Add(Me.LabelControl1)
        Me.PanelControl4.Controls.Add(Me.lblToko)
        Me.PanelControl4.Controls.Add(Me.txtSupp_s)
        Me.PanelControl4.Controls.Add(Me.txtToko)
        Me.PanelControl4.Controls.Add(Me.txtFaktur_s)
        Me.PanelControl4.Controls.Add(Me.LabelControl2)
        Me.PanelControl4.Location = New System.Drawing.Point(12, 30)
        Me.PanelControl4.Name = "PanelControl4"
        Me.PanelControl4.Size = New System.Drawing.Size(527, 223)
        Me.PanelControl4.TabIndex = 31
        '
        'chkMerah
        '
        Me.chkMerah.EditValue = True
        Me.chkMerah.Location = New System.Drawing.Point(112, 175)
        Me.chkMerah.Name = "chkMerah"
        Me.chkMerah.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMerah.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.chkMerah.Properties.Appearance.Options.UseFont = True
        Me.chkMerah.Properties.Appearance.Options.UseForeColor = True
        Me.chkMerah.Properties.Caption = "Gunakan huruf berwarna merah untuk faktur yang jatuh tempo."
        Me.chkMerah.Size = New System.Drawing.Size(402, 19)
        Me.chkMerah.TabIndex = 9
        '
        'cboTransaksi
        '
        Me.cboTransaksi.EditValue = "1. Semua Transaksi"
        Me.cboTransaksi.Location = New System.Drawing.Point(114, 152)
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
        Me.cboTransaksi.Properties.Items.AddRange(New Object() {"1. Semua Transaksi", "2. Hanya Pembelian"})
        Me.cboTransaksi.Properties.MaxLength = 5
        Me.cboTransaksi.Size = New System.Drawing.Size(181, 20)
        Me.cboTransaksi.TabIndex = 8
        '
        'LabelControl20
        '
        Me.LabelControl20.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl20.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl20.Appearance.Options.UseFont = True
        Me.LabelControl20.Appearance.Options.UseForeColor = True
        Me.LabelControl20.Location = New System.Drawing.Point(12, 156)
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Size = New System.Drawing.Size(57, 14)
        Me.LabelControl20.TabIndex = 168
        Me.LabelControl20.Text = "Transaksi :"
        '
        'chkKecuali
        '
        Me.chkKecuali.Location = New System.Drawing.Point(301, 104)
        Me.chkKecuali.Name = "chkKecuali"
        Me.chkKecuali.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkKecuali.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.chkKecuali.Properties.Appearance.Options.UseFont = True
        Me.chkKecuali.Properties.Appearance.Options.UseForeColor = True
        Me.chkKecuali.Properties.Caption = "Kecuali"
        Me.chkKecuali.Size = New System.Drawing.Size(110, 19)
        Me.chkKecuali.TabIndex = 113
        '
        'txtRef
        '
        Me.txtRef.Location = New System.Drawing.Point(114, 104)
        Me.txtRef.Name = "txtRef"
        Me.txtRef.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRef.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtRef.Properties.Appearance.Options.UseFont = True
        Me.txtRef.Properties.Appearance.Options.UseForeColor = True
        Me.txtRef.Properties.MaxLength = 50
        Me.txtRef.Size = New System.Drawing.Size(181, 20)
        Me.txtRef.TabIndex = 6
        Me.txtRef.TabStop = False
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Appearance.Options.UseForeColor = True
        Me.LabelControl3.Location = New System.Drawing.Point(12, 108)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(26, 14)
        Me.LabelControl3.TabIndex = 111
        Me.LabelControl3.Text = "Ref :"
        '
        'txtNamaSupp_s
        '
        Me.txtNamaSupp_s.Location = New System.Drawing.Point(222, 32)
        Me.txtNamaSupp_s.Name = "txtNamaSupp_s"
        Me.txtNamaSupp_s.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaSupp_s.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaSupp_s.Properties.Appearance.Options.UseFont = True
        Me.txtNamaSupp_s.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaSupp_s.Properties.ReadOnly = True
        Me.txtNamaSupp_s.Size = New System.Drawing.Size(292, 20)
        Me.txtNamaSupp_s.TabIndex = 71
        '
        'txtNamaSupp_d
        '
        Me.txtNamaSupp_d.Location = New System.Drawing.Point(222, 8)
        Me.txtNamaSupp_d.Name = "txtNamaSupp_d"
        Me.txtNamaSupp_d.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaSupp_d.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaSupp_d.Properties.Appearance.Options.UseFont = True
        Me.txtNamaSupp_d.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaSupp_d.Properties.ReadOnly = True
        Me.txtNamaSupp_d.Size = New System.Drawing.Size(292, 20)
        Me.txtNamaSupp_d.TabIndex = 70
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl7.Appearance.Options.UseFont = True
        Me.LabelControl7.Appearance.Options.UseForeColor = True
        Me.LabelControl7.Location = New System.Drawing.Point(12, 36)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(72, 14)
        Me.LabelControl7.TabIndex = 44
        Me.LabelControl7.Text = "s/d Supplier :"
        '
        'chkKecualiRetur
        '
        Me.chkKecualiRetur.Location = New System.Drawing.Point(341, 130)
        Me.chkKecualiRetur.Name = "chkKecualiRetur"
        Me.chkKecualiRetur.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkKecualiRetur.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.chkKecualiRetur.Properties.Appearance.Options.UseFont = True
        Me.chkKecualiRetur.Properties.Appearance.Options.UseForeColor = True
        Me.chkKecualiRetur.Properties.Caption = "Retur Jangan ditampilkan."
        Me.chkKecualiRetur.Size = New System.Drawing.Size(183, 19)
        Me.chkKecualiRetur.TabIndex = 43
        Me.chkKecualiRetur.Visible = False
        '
        'dtTgl_d
        '
        Me.dtTgl_d.EditValue = ""
        Me.dtTgl_d.Location = New System.Drawing.Point(114, 80)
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
        Me.dtTgl_d.TabIndex = 4
        '
        'dtTgl_s
        '
        Me.dtTgl_s.EditValue = ""
        Me.dtTgl_s.Location = New System.Drawing.Point(333, 80)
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
        Me.dtTgl_s.TabIndex = 5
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
        Me.txtSupp_d.Size = New System.Drawing.Size(102, 20)
        Me.txtSupp_d.TabIndex = 0
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.Appearance.Options.UseForeColor = True
        Me.LabelControl6.Location = New System.Drawing.Point(12, 84)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(51, 14)
        Me.LabelControl6.TabIndex = 19
        Me.LabelControl6.Text = "Tanggal :"
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl9.Appearance.Options.UseFont = True
        Me.LabelControl9.Appearance.Options.UseForeColor = True
        Me.LabelControl9.Location = New System.Drawing.Point(12, 132)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(66, 14)
        Me.LabelControl9.TabIndex = 41
        Me.LabelControl9.Text = "Batasan     :"
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Appearance.Options.UseForeColor = True
        Me.LabelControl5.Location = New System.Drawing.Point(305, 83)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(17, 14)
        Me.LabelControl5.TabIndex = 21
        Me.LabelControl5.Text = "s/d"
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
        Me.cboBatasan.Size = New System.Drawing.Size(221, 20)
        Me.cboBatasan.TabIndex = 7
        '
        'txtFaktur_d
        '
        Me.txtFaktur_d.EditValue = ""
        Me.txtFaktur_d.Location = New System.Drawing.Point(114, 56)
        Me.txtFaktur_d.Name = "txtFaktur_d"
        Me.txtFaktur_d.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFaktur_d.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtFaktur_d.Properties.Appearance.Options.UseFont = True
        Me.txtFaktur_d.Properties.Appearance.Options.UseForeColor = True
        Me.txtFaktur_d.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtFaktur_d.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFaktur_d.Properties.MaxLength = 50
        Me.txtFaktur_d.Size = New System.Drawing.Size(181, 20)
        Me.txtFaktur_d.TabIndex = 2
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Appearance.Options.UseForeColor = True
        Me.LabelControl4.Location = New System.Drawing.Point(12, 12)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(51, 14)
        Me.LabelControl4.TabIndex = 2
        Me.LabelControl4.Text = "Supplier :"
        '
        'txtNamaToko
        '
        Me.txtNamaToko.Location = New System.Drawing.Point(171, 198)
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
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Appearance.Options.UseForeColor = True
        Me.LabelControl1.Location = New System.Drawing.Point(12, 60)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(61, 14)
        Me.LabelControl1.TabIndex = 13
        Me.LabelControl1.Text = "No Faktur :"
        '
        'lblToko
        '
        Me.lblToko.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblToko.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblToko.Appearance.Options.UseFont = True
        Me.lblToko.Appearance.Options.UseForeColor = True
        Me.lblToko.Location = New System.Drawing.Point(12, 202)
        Me.lblToko.Name = "lblToko"
        Me.lblToko.Size = New System.Drawing.Size(36, 14)
        Me.lblToko.TabIndex = 30
        Me.lblToko.Text = "Toko :"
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
        Me.txtSupp_s.Size = New System.Drawing.Size(102, 20)
        Me.txtSupp_s.TabIndex = 1
        '
        'txtToko
        '
        Me.txtToko.Location = New System.Drawing.Point(114, 198)
        Me.txtToko.Name = "txtToko"
        Me.txtToko.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtToko.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtToko.Properties.Appearance.Options.UseFont = True
        Me.txtToko.Properties.Appearance.Options.UseForeColor = True
        Me.txtToko.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtToko.Properties.MaxLength = 2
        Me.txtToko.Size = New System.Drawing.Size(51, 20)
        Me.txtToko.TabIndex = 8
        '
        'txtFaktur_s
        '
        Me.txtFaktur_s.EditValue = ""
        Me.txtFaktur_s.Location = New System.Drawing.Point(333, 56)
        Me.txtFaktur_s.Name = "txtFaktur_s"
        Me.txtFaktur_s.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFaktur_s.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtFaktur_s.Properties.Appearance.Options.UseFont = True
        Me.txtFaktur_s.Properties.Appearance.Options.UseForeColor = True
        Me.txtFaktur_s.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtFaktur_s.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFaktur_s.Properties.MaxLength = 50
        Me.txtFaktur_s.Size = New System.Drawing.Size(181, 20)
        Me.txtFaktur_s.TabIndex = 3
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Appearance.Options.UseForeColor = True
        Me.LabelControl2.Location = New System.Drawing.Point(305, 59)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(17, 14)
        Me.LabelControl2.TabIndex = 17
        Me.LabelControl2.Text = "s/d"
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.LabelControl8.Appearance.Options.UseFont = True
        Me.LabelControl8.Appearance.Options.UseForeColor = True
        Me.LabelControl8.Location = New System.Drawing.Point(579, 72)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(79, 17)
        Me.LabelControl8.TabIndex = 115
        Me.LabelControl8.Text = "Perincian :"
        Me.LabelControl8.Visible = False
        '
        'cboPerincian
        '
        Me.cboPerincian.EditValue = "2. Tidak"
        Me.cboPerincian.Location = New System.Drawing.Point(680, 72)
        Me.cboPerincian.Name = "cboPerincian"
        Me.cboPerincian.Properties.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPerincian.Properties.Appearance.Options.UseFont = True
        Me.cboPerincian.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboPerincian.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cboPerincian.Properties.DisplayFormat.FormatString = "d"
        Me.cboPerincian.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.cboPerincian.Properties.EditFormat.FormatString = "d"
        Me.cboPerincian.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.cboPerincian.Properties.Items.AddRange(New Object() {"1. Ya", "2. Tidak"})
        Me.cboPerincian.Properties.MaxLength = 5
        Me.cboPerincian.Size = New System.Drawing.Size(181, 24)
        Me.cboPerincian.TabIndex = 114
        Me.cboPerincian.Visible = False
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl10.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.LabelControl10.Appearance.Options.UseFont = True
        Me.LabelControl10.Appearance.Options.UseForeColor = True
        Me.LabelControl10.Location = New System.Drawing.Point(579, 45)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(65, 17)
        Me.LabelControl10.TabIndex = 39
        Me.LabelControl10.Text = "Kriteria :"
        Me.LabelControl10.Visible = False
        '
        'cboKriteria
        '
        Me.cboKriteria.EditValue = "1. Tanggal"
        Me.cboKriteria.Location = New System.Drawing.Point(680, 45)
        Me.cboKriteria.Name = "cboKriteria"
        Me.cboKriteria.Properties.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboKriteria.Properties.Appearance.Options.UseFont = True
        Me.cboKriteria.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboKriteria.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cboKriteria.Properties.DisplayFormat.FormatString = "d"
        Me.cboKriteria.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.cboKriteria.Properties.EditFormat.FormatString = "d"
        Me.cboKriteria.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.cboKriteria.Properties.Items.AddRange(New Object() {"1. Tanggal", "2. Jatuh Tempo"})
        Me.cboKriteria.Properties.MaxLength = 5
        Me.cboKriteria.Size = New System.Drawing.Size(181, 24)
        Me.cboKriteria.TabIndex = 4
        Me.cboKriteria.Visible = False
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.SimpleButton2)
        Me.PanelControl1.Controls.Add(Me.SimpleButton1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl1.Location = New System.Drawing.Point(0, 437)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(930, 40)
        Me.PanelControl1.TabIndex = 32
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
        'GroupControl1
        '
        Me.GroupControl1.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.Appearance.Options.UseFont = True
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.AppearanceCaption.ForeColor = System.Drawing.Color.Black
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.AppearanceCaption.Options.UseForeColor = True
        Me.GroupControl1.Controls.Add(Me.PanelControl4)
        Me.GroupControl1.Controls.Add(Me.cboKriteria)
        Me.GroupControl1.Controls.Add(Me.LabelControl8)
        Me.GroupControl1.Controls.Add(Me.cboPerincian)
        Me.GroupControl1.Controls.Add(Me.LabelControl10)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(930, 437)
        Me.GroupControl1.TabIndex = 33
        Me.GroupControl1.Text = "Laporan Hutang Dagang Detil"
        '
        'frmLapHutangDagangDetil
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(930, 477)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.PanelControl1)
        Me.KeyPreview = True
        Me.Name = "frmLapHutangDagangDetil"
        Me.Text = "Laporan Hutang Dagang Detil"
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl4.ResumeLayout(False)
        Me.PanelControl4.PerformLayout()
        CType(Me.chkMerah.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboTransaksi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkKecuali.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRef.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaSupp_s.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaSupp_d.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkKecualiRetur.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl_d.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl_d.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl_s.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl_s.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSupp_d.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboBatasan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFaktur_d.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaToko.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSupp_s.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtToko.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFaktur_s.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboPerincian.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboKriteria.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
