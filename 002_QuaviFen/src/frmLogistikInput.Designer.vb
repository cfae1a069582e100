<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogistikInput
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLogistikInput))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.txtTglBerangkat = New DevExpress.XtraEditors.TextEdit()
        Me.txtTracking = New DevExpress.XtraEditors.TextEdit()
        Me.txtKode = New DevExpress.XtraEditors.TextEdit()
        Me.txtKlp = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl21 = New DevExpress.XtraEditors.LabelControl()
        Me.txtJumlah = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl()
        Me.txtTarif = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.txtVol = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.txtKG = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.txtColli = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl40 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaTujuan = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.txtTujuan = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl27 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.txtFlight = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.txtAWB_No = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.txtAWB_SMU = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.txtKetBarang = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl20 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl28 = New DevExpress.XtraEditors.LabelControl()
        Me.txtJenisBarang = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.cmdKeluar = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSimpan = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.txtTglBerangkat.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTracking.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKlp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtJumlah.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTarif.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtVol.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKG.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtColli.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaTujuan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTujuan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFlight.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAWB_No.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAWB_SMU.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKetBarang.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtJenisBarang.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.PanelControl1.Controls.Add(Me.txtTglBerangkat)
        Me.PanelControl1.Controls.Add(Me.txtTracking)
        Me.PanelControl1.Controls.Add(Me.txtKode)
        Me.PanelControl1.Controls.Add(Me.txtKlp)
        Me.PanelControl1.Controls.Add(Me.LabelControl19)
        Me.PanelControl1.Controls.Add(Me.LabelControl21)
        Me.PanelControl1.Controls.Add(Me.txtJumlah)
        Me.PanelControl1.Controls.Add(Me.LabelControl16)
        Me.PanelControl1.Controls.Add(Me.LabelControl18)
        Me.PanelControl1.Controls.Add(Me.txtTarif)
        Me.PanelControl1.Controls.Add(Me.LabelControl14)
        Me.PanelControl1.Controls.Add(Me.LabelControl15)
        Me.PanelControl1.Controls.Add(Me.txtVol)
        Me.PanelControl1.Controls.Add(Me.LabelControl12)
        Me.PanelControl1.Controls.Add(Me.LabelControl13)
        Me.PanelControl1.Controls.Add(Me.txtKG)
        Me.PanelControl1.Controls.Add(Me.LabelControl10)
        Me.PanelControl1.Controls.Add(Me.LabelControl11)
        Me.PanelControl1.Controls.Add(Me.txtColli)
        Me.PanelControl1.Controls.Add(Me.LabelControl40)
        Me.PanelControl1.Controls.Add(Me.txtNamaTujuan)
        Me.PanelControl1.Controls.Add(Me.LabelControl17)
        Me.PanelControl1.Controls.Add(Me.txtTujuan)
        Me.PanelControl1.Controls.Add(Me.LabelControl27)
        Me.PanelControl1.Controls.Add(Me.LabelControl9)
        Me.PanelControl1.Controls.Add(Me.txtFlight)
        Me.PanelControl1.Controls.Add(Me.LabelControl7)
        Me.PanelControl1.Controls.Add(Me.LabelControl8)
        Me.PanelControl1.Controls.Add(Me.txtAWB_No)
        Me.PanelControl1.Controls.Add(Me.LabelControl4)
        Me.PanelControl1.Controls.Add(Me.LabelControl6)
        Me.PanelControl1.Controls.Add(Me.txtAWB_SMU)
        Me.PanelControl1.Controls.Add(Me.LabelControl1)
        Me.PanelControl1.Controls.Add(Me.LabelControl2)
        Me.PanelControl1.Controls.Add(Me.txtKetBarang)
        Me.PanelControl1.Controls.Add(Me.LabelControl20)
        Me.PanelControl1.Controls.Add(Me.LabelControl5)
        Me.PanelControl1.Controls.Add(Me.LabelControl28)
        Me.PanelControl1.Controls.Add(Me.txtJenisBarang)
        Me.PanelControl1.Controls.Add(Me.LabelControl3)
        Me.PanelControl1.Location = New System.Drawing.Point(7, 7)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(413, 286)
        Me.PanelControl1.TabIndex = 0
        '
        'txtTglBerangkat
        '
        Me.txtTglBerangkat.Location = New System.Drawing.Point(110, 121)
        Me.txtTglBerangkat.Name = "txtTglBerangkat"
        Me.txtTglBerangkat.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTglBerangkat.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtTglBerangkat.Properties.Appearance.Options.UseFont = True
        Me.txtTglBerangkat.Properties.Appearance.Options.UseForeColor = True
        Me.txtTglBerangkat.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTglBerangkat.Properties.MaxLength = 30
        Me.txtTglBerangkat.Size = New System.Drawing.Size(94, 20)
        Me.txtTglBerangkat.TabIndex = 5
        '
        'txtTracking
        '
        Me.txtTracking.Location = New System.Drawing.Point(387, 6)
        Me.txtTracking.Name = "txtTracking"
        Me.txtTracking.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTracking.Properties.Appearance.Options.UseFont = True
        Me.txtTracking.Properties.MaxLength = 20
        Me.txtTracking.Properties.ReadOnly = True
        Me.txtTracking.Size = New System.Drawing.Size(16, 20)
        Me.txtTracking.TabIndex = 94
        Me.txtTracking.TabStop = False
        Me.txtTracking.Visible = False
        '
        'txtKode
        '
        Me.txtKode.Location = New System.Drawing.Point(365, 6)
        Me.txtKode.Name = "txtKode"
        Me.txtKode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKode.Properties.Appearance.Options.UseFont = True
        Me.txtKode.Properties.MaxLength = 20
        Me.txtKode.Properties.ReadOnly = True
        Me.txtKode.Size = New System.Drawing.Size(16, 20)
        Me.txtKode.TabIndex = 93
        Me.txtKode.TabStop = False
        Me.txtKode.Visible = False
        '
        'txtKlp
        '
        Me.txtKlp.Location = New System.Drawing.Point(343, 6)
        Me.txtKlp.Name = "txtKlp"
        Me.txtKlp.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKlp.Properties.Appearance.Options.UseFont = True
        Me.txtKlp.Properties.MaxLength = 20
        Me.txtKlp.Properties.ReadOnly = True
        Me.txtKlp.Size = New System.Drawing.Size(16, 20)
        Me.txtKlp.TabIndex = 92
        Me.txtKlp.TabStop = False
        Me.txtKlp.Visible = False
        '
        'LabelControl19
        '
        Me.LabelControl19.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl19.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl19.Appearance.Options.UseFont = True
        Me.LabelControl19.Appearance.Options.UseForeColor = True
        Me.LabelControl19.Location = New System.Drawing.Point(99, 262)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl19.TabIndex = 91
        Me.LabelControl19.Text = ":"
        '
        'LabelControl21
        '
        Me.LabelControl21.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl21.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl21.Appearance.Options.UseFont = True
        Me.LabelControl21.Appearance.Options.UseForeColor = True
        Me.LabelControl21.Location = New System.Drawing.Point(10, 262)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Size = New System.Drawing.Size(37, 14)
        Me.LabelControl21.TabIndex = 90
        Me.LabelControl21.Text = "Jumlah"
        '
        'txtJumlah
        '
        Me.txtJumlah.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtJumlah.Location = New System.Drawing.Point(110, 259)
        Me.txtJumlah.Name = "txtJumlah"
        Me.txtJumlah.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtJumlah.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtJumlah.Properties.Appearance.Options.UseFont = True
        Me.txtJumlah.Properties.Appearance.Options.UseForeColor = True
        Me.txtJumlah.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtJumlah.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtJumlah.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.[Default]
        Me.txtJumlah.Properties.MaxLength = 20
        Me.txtJumlah.Properties.NullText = "0"
        Me.txtJumlah.Properties.ReadOnly = True
        Me.txtJumlah.Size = New System.Drawing.Size(129, 20)
        Me.txtJumlah.TabIndex = 89
        Me.txtJumlah.TabStop = False
        '
        'LabelControl16
        '
        Me.LabelControl16.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl16.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl16.Appearance.Options.UseFont = True
        Me.LabelControl16.Appearance.Options.UseForeColor = True
        Me.LabelControl16.Location = New System.Drawing.Point(99, 239)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl16.TabIndex = 88
        Me.LabelControl16.Text = ":"
        '
        'LabelControl18
        '
        Me.LabelControl18.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl18.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl18.Appearance.Options.UseFont = True
        Me.LabelControl18.Appearance.Options.UseForeColor = True
        Me.LabelControl18.Location = New System.Drawing.Point(10, 239)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(25, 14)
        Me.LabelControl18.TabIndex = 87
        Me.LabelControl18.Text = "Tarif"
        '
        'txtTarif
        '
        Me.txtTarif.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTarif.Location = New System.Drawing.Point(110, 236)
        Me.txtTarif.Name = "txtTarif"
        Me.txtTarif.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTarif.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtTarif.Properties.Appearance.Options.UseFont = True
        Me.txtTarif.Properties.Appearance.Options.UseForeColor = True
        Me.txtTarif.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtTarif.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtTarif.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.[Default]
        Me.txtTarif.Properties.MaxLength = 20
        Me.txtTarif.Properties.NullText = "0"
        Me.txtTarif.Size = New System.Drawing.Size(129, 20)
        Me.txtTarif.TabIndex = 10
        '
        'LabelControl14
        '
        Me.LabelControl14.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl14.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl14.Appearance.Options.UseFont = True
        Me.LabelControl14.Appearance.Options.UseForeColor = True
        Me.LabelControl14.Location = New System.Drawing.Point(99, 216)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl14.TabIndex = 85
        Me.LabelControl14.Text = ":"
        '
        'LabelControl15
        '
        Me.LabelControl15.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl15.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl15.Appearance.Options.UseFont = True
        Me.LabelControl15.Appearance.Options.UseForeColor = True
        Me.LabelControl15.Location = New System.Drawing.Point(10, 216)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(21, 14)
        Me.LabelControl15.TabIndex = 84
        Me.LabelControl15.Text = "Vol."
        '
        'txtVol
        '
        Me.txtVol.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtVol.Location = New System.Drawing.Point(110, 213)
        Me.txtVol.Name = "txtVol"
        Me.txtVol.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVol.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtVol.Properties.Appearance.Options.UseFont = True
        Me.txtVol.Properties.Appearance.Options.UseForeColor = True
        Me.txtVol.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtVol.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtVol.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.[Default]
        Me.txtVol.Properties.MaxLength = 20
        Me.txtVol.Properties.NullText = "0"
        Me.txtVol.Size = New System.Drawing.Size(94, 20)
        Me.txtVol.TabIndex = 9
        '
        'LabelControl12
        '
        Me.LabelControl12.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl12.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl12.Appearance.Options.UseFont = True
        Me.LabelControl12.Appearance.Options.UseForeColor = True
        Me.LabelControl12.Location = New System.Drawing.Point(99, 193)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl12.TabIndex = 82
        Me.LabelControl12.Text = ":"
        '
        'LabelControl13
        '
        Me.LabelControl13.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl13.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl13.Appearance.Options.UseFont = True
        Me.LabelControl13.Appearance.Options.UseForeColor = True
        Me.LabelControl13.Location = New System.Drawing.Point(10, 193)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(18, 14)
        Me.LabelControl13.TabIndex = 81
        Me.LabelControl13.Text = "Kg."
        '
        'txtKG
        '
        Me.txtKG.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtKG.Location = New System.Drawing.Point(110, 190)
        Me.txtKG.Name = "txtKG"
        Me.txtKG.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKG.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtKG.Properties.Appearance.Options.UseFont = True
        Me.txtKG.Properties.Appearance.Options.UseForeColor = True
        Me.txtKG.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtKG.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtKG.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.[Default]
        Me.txtKG.Properties.MaxLength = 20
        Me.txtKG.Properties.NullText = "0"
        Me.txtKG.Size = New System.Drawing.Size(94, 20)
        Me.txtKG.TabIndex = 8
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl10.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl10.Appearance.Options.UseFont = True
        Me.LabelControl10.Appearance.Options.UseForeColor = True
        Me.LabelControl10.Location = New System.Drawing.Point(99, 170)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl10.TabIndex = 79
        Me.LabelControl10.Text = ":"
        '
        'LabelControl11
        '
        Me.LabelControl11.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl11.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl11.Appearance.Options.UseFont = True
        Me.LabelControl11.Appearance.Options.UseForeColor = True
        Me.LabelControl11.Location = New System.Drawing.Point(10, 170)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(20, 14)
        Me.LabelControl11.TabIndex = 78
        Me.LabelControl11.Text = "Colli"
        '
        'txtColli
        '
        Me.txtColli.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtColli.Location = New System.Drawing.Point(110, 167)
        Me.txtColli.Name = "txtColli"
        Me.txtColli.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColli.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtColli.Properties.Appearance.Options.UseFont = True
        Me.txtColli.Properties.Appearance.Options.UseForeColor = True
        Me.txtColli.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtColli.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtColli.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.[Default]
        Me.txtColli.Properties.MaxLength = 20
        Me.txtColli.Properties.NullText = "0"
        Me.txtColli.Size = New System.Drawing.Size(94, 20)
        Me.txtColli.TabIndex = 7
        '
        'LabelControl40
        '
        Me.LabelControl40.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl40.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl40.Appearance.Options.UseFont = True
        Me.LabelControl40.Appearance.Options.UseForeColor = True
        Me.LabelControl40.Location = New System.Drawing.Point(99, 147)
        Me.LabelControl40.Name = "LabelControl40"
        Me.LabelControl40.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl40.TabIndex = 76
        Me.LabelControl40.Text = ":"
        '
        'txtNamaTujuan
        '
        Me.txtNamaTujuan.Location = New System.Drawing.Point(167, 144)
        Me.txtNamaTujuan.Name = "txtNamaTujuan"
        Me.txtNamaTujuan.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaTujuan.Properties.Appearance.Options.UseFont = True
        Me.txtNamaTujuan.Properties.MaxLength = 20
        Me.txtNamaTujuan.Properties.ReadOnly = True
        Me.txtNamaTujuan.Size = New System.Drawing.Size(236, 20)
        Me.txtNamaTujuan.TabIndex = 75
        Me.txtNamaTujuan.TabStop = False
        '
        'LabelControl17
        '
        Me.LabelControl17.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl17.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl17.Appearance.Options.UseFont = True
        Me.LabelControl17.Appearance.Options.UseForeColor = True
        Me.LabelControl17.Location = New System.Drawing.Point(10, 147)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(38, 14)
        Me.LabelControl17.TabIndex = 74
        Me.LabelControl17.Text = "Tujuan"
        '
        'txtTujuan
        '
        Me.txtTujuan.Location = New System.Drawing.Point(110, 144)
        Me.txtTujuan.Name = "txtTujuan"
        Me.txtTujuan.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTujuan.Properties.Appearance.Options.UseFont = True
        Me.txtTujuan.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtTujuan.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTujuan.Properties.MaxLength = 20
        Me.txtTujuan.Size = New System.Drawing.Size(54, 20)
        Me.txtTujuan.TabIndex = 6
        '
        'LabelControl27
        '
        Me.LabelControl27.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl27.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl27.Appearance.Options.UseFont = True
        Me.LabelControl27.Appearance.Options.UseForeColor = True
        Me.LabelControl27.Location = New System.Drawing.Point(100, 124)
        Me.LabelControl27.Name = "LabelControl27"
        Me.LabelControl27.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl27.TabIndex = 72
        Me.LabelControl27.Text = ":"
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl9.Appearance.Options.UseFont = True
        Me.LabelControl9.Appearance.Options.UseForeColor = True
        Me.LabelControl9.Location = New System.Drawing.Point(10, 124)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(80, 14)
        Me.LabelControl9.TabIndex = 71
        Me.LabelControl9.Text = "Tgl. Berangkat"
        '
        'txtFlight
        '
        Me.txtFlight.Location = New System.Drawing.Point(110, 98)
        Me.txtFlight.Name = "txtFlight"
        Me.txtFlight.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFlight.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtFlight.Properties.Appearance.Options.UseFont = True
        Me.txtFlight.Properties.Appearance.Options.UseForeColor = True
        Me.txtFlight.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFlight.Properties.MaxLength = 50
        Me.txtFlight.Size = New System.Drawing.Size(293, 20)
        Me.txtFlight.TabIndex = 4
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl7.Appearance.Options.UseFont = True
        Me.LabelControl7.Appearance.Options.UseForeColor = True
        Me.LabelControl7.Location = New System.Drawing.Point(100, 100)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl7.TabIndex = 69
        Me.LabelControl7.Text = ":"
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl8.Appearance.Options.UseFont = True
        Me.LabelControl8.Appearance.Options.UseForeColor = True
        Me.LabelControl8.Location = New System.Drawing.Point(10, 100)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(29, 14)
        Me.LabelControl8.TabIndex = 68
        Me.LabelControl8.Text = "Flight"
        '
        'txtAWB_No
        '
        Me.txtAWB_No.Location = New System.Drawing.Point(110, 75)
        Me.txtAWB_No.Name = "txtAWB_No"
        Me.txtAWB_No.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAWB_No.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtAWB_No.Properties.Appearance.Options.UseFont = True
        Me.txtAWB_No.Properties.Appearance.Options.UseForeColor = True
        Me.txtAWB_No.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAWB_No.Properties.MaxLength = 50
        Me.txtAWB_No.Size = New System.Drawing.Size(293, 20)
        Me.txtAWB_No.TabIndex = 3
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Appearance.Options.UseForeColor = True
        Me.LabelControl4.Location = New System.Drawing.Point(100, 77)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl4.TabIndex = 66
        Me.LabelControl4.Text = ":"
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.Appearance.Options.UseForeColor = True
        Me.LabelControl6.Location = New System.Drawing.Point(10, 77)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(50, 14)
        Me.LabelControl6.TabIndex = 65
        Me.LabelControl6.Text = "AWB No."
        '
        'txtAWB_SMU
        '
        Me.txtAWB_SMU.Location = New System.Drawing.Point(110, 52)
        Me.txtAWB_SMU.Name = "txtAWB_SMU"
        Me.txtAWB_SMU.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAWB_SMU.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtAWB_SMU.Properties.Appearance.Options.UseFont = True
        Me.txtAWB_SMU.Properties.Appearance.Options.UseForeColor = True
        Me.txtAWB_SMU.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAWB_SMU.Properties.MaxLength = 50
        Me.txtAWB_SMU.Size = New System.Drawing.Size(293, 20)
        Me.txtAWB_SMU.TabIndex = 2
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Appearance.Options.UseForeColor = True
        Me.LabelControl1.Location = New System.Drawing.Point(100, 54)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl1.TabIndex = 63
        Me.LabelControl1.Text = ":"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Appearance.Options.UseForeColor = True
        Me.LabelControl2.Location = New System.Drawing.Point(10, 54)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(55, 14)
        Me.LabelControl2.TabIndex = 62
        Me.LabelControl2.Text = "AWB SMU"
        '
        'txtKetBarang
        '
        Me.txtKetBarang.Location = New System.Drawing.Point(110, 29)
        Me.txtKetBarang.Name = "txtKetBarang"
        Me.txtKetBarang.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKetBarang.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtKetBarang.Properties.Appearance.Options.UseFont = True
        Me.txtKetBarang.Properties.Appearance.Options.UseForeColor = True
        Me.txtKetBarang.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtKetBarang.Properties.MaxLength = 100
        Me.txtKetBarang.Size = New System.Drawing.Size(293, 20)
        Me.txtKetBarang.TabIndex = 1
        '
        'LabelControl20
        '
        Me.LabelControl20.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl20.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl20.Appearance.Options.UseFont = True
        Me.LabelControl20.Appearance.Options.UseForeColor = True
        Me.LabelControl20.Location = New System.Drawing.Point(100, 31)
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl20.TabIndex = 60
        Me.LabelControl20.Text = ":"
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Appearance.Options.UseForeColor = True
        Me.LabelControl5.Location = New System.Drawing.Point(10, 31)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(64, 14)
        Me.LabelControl5.TabIndex = 59
        Me.LabelControl5.Text = "Ket. Barang"
        '
        'LabelControl28
        '
        Me.LabelControl28.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl28.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl28.Appearance.Options.UseFont = True
        Me.LabelControl28.Appearance.Options.UseForeColor = True
        Me.LabelControl28.Location = New System.Drawing.Point(100, 9)
        Me.LabelControl28.Name = "LabelControl28"
        Me.LabelControl28.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl28.TabIndex = 57
        Me.LabelControl28.Text = ":"
        '
        'txtJenisBarang
        '
        Me.txtJenisBarang.Location = New System.Drawing.Point(110, 6)
        Me.txtJenisBarang.Name = "txtJenisBarang"
        Me.txtJenisBarang.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtJenisBarang.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtJenisBarang.Properties.Appearance.Options.UseFont = True
        Me.txtJenisBarang.Properties.Appearance.Options.UseForeColor = True
        Me.txtJenisBarang.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtJenisBarang.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtJenisBarang.Properties.MaxLength = 5
        Me.txtJenisBarang.Size = New System.Drawing.Size(195, 20)
        Me.txtJenisBarang.TabIndex = 0
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Appearance.Options.UseForeColor = True
        Me.LabelControl3.Location = New System.Drawing.Point(10, 9)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(67, 14)
        Me.LabelControl3.TabIndex = 56
        Me.LabelControl3.Text = "Jenis Barang"
        '
        'PanelControl2
        '
        Me.PanelControl2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelControl2.Controls.Add(Me.PanelControl3)
        Me.PanelControl2.Location = New System.Drawing.Point(7, 301)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(413, 50)
        Me.PanelControl2.TabIndex = 1
        '
        'PanelControl3
        '
        Me.PanelControl3.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl3.Controls.Add(Me.cmdKeluar)
        Me.PanelControl3.Controls.Add(Me.cmdSimpan)
        Me.PanelControl3.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelControl3.Location = New System.Drawing.Point(182, 2)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(229, 46)
        Me.PanelControl3.TabIndex = 33
        '
        'cmdKeluar
        '
        Me.cmdKeluar.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdKeluar.Appearance.Options.UseFont = True
        Me.cmdKeluar.ImageOptions.Image = CType(resources.GetObject("cmdKeluar.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdKeluar.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.cmdKeluar.Location = New System.Drawing.Point(115, 3)
        Me.cmdKeluar.Name = "cmdKeluar"
        Me.cmdKeluar.Size = New System.Drawing.Size(110, 40)
        Me.cmdKeluar.TabIndex = 1
        Me.cmdKeluar.Text = "&Keluar"
        '
        'cmdSimpan
        '
        Me.cmdSimpan.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSimpan.Appearance.Options.UseFont = True
        Me.cmdSimpan.ImageOptions.Image = CType(resources.GetObject("cmdSimpan.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdSimpan.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.cmdSimpan.Location = New System.Drawing.Point(3, 3)
        Me.cmdSimpan.Name = "cmdSimpan"
        Me.cmdSimpan.Size = New System.Drawing.Size(110, 40)
        Me.cmdSimpan.TabIndex = 0
        Me.cmdSimpan.Text = "&Simpan"
        '
        'frmLogistikInput
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(427, 359)
        Me.Controls.Add(Me.PanelControl2)
        Me.Controls.Add(Me.PanelControl1)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLogistikInput"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form Logistik Input :"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.txtTglBerangkat.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTracking.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKlp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtJumlah.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTarif.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtVol.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKG.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtColli.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaTujuan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTujuan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFlight.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAWB_No.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAWB_SMU.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKetBarang.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtJenisBarang.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cmdKeluar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSimpan As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl28 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtJenisBarang As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtKetBarang As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl20 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtFlight As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtAWB_No As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtAWB_SMU As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl27 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl40 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaTujuan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl17 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtTujuan As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl18 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtTarif As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtVol As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtKG As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtColli As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl19 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl21 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtJumlah As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtTracking As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtKode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtKlp As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtTglBerangkat As DevExpress.XtraEditors.TextEdit
End Class
