<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditHargaReturService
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditHargaReturService))
        Me.txtHarga1 = New DevExpress.XtraEditors.SpinEdit()
        Me.lblHarga1 = New DevExpress.XtraEditors.LabelControl()
        Me.lblTitik1 = New DevExpress.XtraEditors.LabelControl()
        Me.txtHarga2 = New DevExpress.XtraEditors.SpinEdit()
        Me.lblTitik2 = New DevExpress.XtraEditors.LabelControl()
        Me.lblHarga2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.txtFaktur = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.txtTransaksi = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.txtIMEIRetur = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.txtRecnum = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.txtID = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaBarang = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.txtHargaModal = New DevExpress.XtraEditors.SpinEdit()
        Me.lblModal = New DevExpress.XtraEditors.LabelControl()
        Me.lblTitik = New DevExpress.XtraEditors.LabelControl()
        CType(Me.txtHarga1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHarga2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFaktur.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTransaksi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtIMEIRetur.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRecnum.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaBarang.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHargaModal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtHarga1
        '
        Me.txtHarga1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtHarga1.Location = New System.Drawing.Point(135, 193)
        Me.txtHarga1.Name = "txtHarga1"
        Me.txtHarga1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHarga1.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtHarga1.Properties.Appearance.Options.UseFont = True
        Me.txtHarga1.Properties.Appearance.Options.UseForeColor = True
        Me.txtHarga1.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtHarga1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtHarga1.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtHarga1.Properties.MaxLength = 20
        Me.txtHarga1.Properties.NullText = "0"
        Me.txtHarga1.Size = New System.Drawing.Size(180, 20)
        Me.txtHarga1.TabIndex = 70
        '
        'lblHarga1
        '
        Me.lblHarga1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHarga1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblHarga1.Appearance.Options.UseFont = True
        Me.lblHarga1.Appearance.Options.UseForeColor = True
        Me.lblHarga1.Location = New System.Drawing.Point(16, 196)
        Me.lblHarga1.Name = "lblHarga1"
        Me.lblHarga1.Size = New System.Drawing.Size(65, 14)
        Me.lblHarga1.TabIndex = 72
        Me.lblHarga1.Text = "Harga Retur"
        '
        'lblTitik1
        '
        Me.lblTitik1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitik1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblTitik1.Appearance.Options.UseFont = True
        Me.lblTitik1.Appearance.Options.UseForeColor = True
        Me.lblTitik1.Location = New System.Drawing.Point(125, 196)
        Me.lblTitik1.Name = "lblTitik1"
        Me.lblTitik1.Size = New System.Drawing.Size(4, 14)
        Me.lblTitik1.TabIndex = 74
        Me.lblTitik1.Text = ":"
        '
        'txtHarga2
        '
        Me.txtHarga2.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtHarga2.Location = New System.Drawing.Point(135, 216)
        Me.txtHarga2.Name = "txtHarga2"
        Me.txtHarga2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHarga2.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtHarga2.Properties.Appearance.Options.UseFont = True
        Me.txtHarga2.Properties.Appearance.Options.UseForeColor = True
        Me.txtHarga2.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtHarga2.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtHarga2.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtHarga2.Properties.MaxLength = 20
        Me.txtHarga2.Properties.NullText = "0"
        Me.txtHarga2.Size = New System.Drawing.Size(180, 20)
        Me.txtHarga2.TabIndex = 71
        '
        'lblTitik2
        '
        Me.lblTitik2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitik2.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblTitik2.Appearance.Options.UseFont = True
        Me.lblTitik2.Appearance.Options.UseForeColor = True
        Me.lblTitik2.Location = New System.Drawing.Point(125, 219)
        Me.lblTitik2.Name = "lblTitik2"
        Me.lblTitik2.Size = New System.Drawing.Size(4, 14)
        Me.lblTitik2.TabIndex = 75
        Me.lblTitik2.Text = ":"
        '
        'lblHarga2
        '
        Me.lblHarga2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHarga2.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblHarga2.Appearance.Options.UseFont = True
        Me.lblHarga2.Appearance.Options.UseForeColor = True
        Me.lblHarga2.Location = New System.Drawing.Point(16, 219)
        Me.lblHarga2.Name = "lblHarga2"
        Me.lblHarga2.Size = New System.Drawing.Size(31, 14)
        Me.lblHarga2.TabIndex = 73
        Me.lblHarga2.Text = "Harga"
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl9.Appearance.Options.UseFont = True
        Me.LabelControl9.Appearance.Options.UseForeColor = True
        Me.LabelControl9.Location = New System.Drawing.Point(125, 81)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl9.TabIndex = 78
        Me.LabelControl9.Text = ":"
        Me.LabelControl9.Visible = False
        '
        'txtFaktur
        '
        Me.txtFaktur.EditValue = ""
        Me.txtFaktur.Location = New System.Drawing.Point(135, 78)
        Me.txtFaktur.Name = "txtFaktur"
        Me.txtFaktur.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFaktur.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtFaktur.Properties.Appearance.Options.UseFont = True
        Me.txtFaktur.Properties.Appearance.Options.UseForeColor = True
        Me.txtFaktur.Properties.MaxLength = 2
        Me.txtFaktur.Properties.ReadOnly = True
        Me.txtFaktur.Size = New System.Drawing.Size(180, 20)
        Me.txtFaktur.TabIndex = 76
        Me.txtFaktur.TabStop = False
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Appearance.Options.UseForeColor = True
        Me.LabelControl1.Location = New System.Drawing.Point(16, 81)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(57, 14)
        Me.LabelControl1.TabIndex = 77
        Me.LabelControl1.Text = "No. Faktur"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Appearance.Options.UseForeColor = True
        Me.LabelControl2.Location = New System.Drawing.Point(125, 58)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl2.TabIndex = 81
        Me.LabelControl2.Text = ":"
        Me.LabelControl2.Visible = False
        '
        'txtTransaksi
        '
        Me.txtTransaksi.EditValue = ""
        Me.txtTransaksi.Location = New System.Drawing.Point(153, 55)
        Me.txtTransaksi.Name = "txtTransaksi"
        Me.txtTransaksi.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTransaksi.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtTransaksi.Properties.Appearance.Options.UseFont = True
        Me.txtTransaksi.Properties.Appearance.Options.UseForeColor = True
        Me.txtTransaksi.Properties.MaxLength = 2
        Me.txtTransaksi.Properties.ReadOnly = True
        Me.txtTransaksi.Size = New System.Drawing.Size(162, 20)
        Me.txtTransaksi.TabIndex = 79
        Me.txtTransaksi.TabStop = False
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Appearance.Options.UseForeColor = True
        Me.LabelControl3.Location = New System.Drawing.Point(16, 58)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(49, 14)
        Me.LabelControl3.TabIndex = 80
        Me.LabelControl3.Text = "Transaksi"
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Appearance.Options.UseForeColor = True
        Me.LabelControl4.Location = New System.Drawing.Point(125, 104)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl4.TabIndex = 84
        Me.LabelControl4.Text = ":"
        Me.LabelControl4.Visible = False
        '
        'txtIMEIRetur
        '
        Me.txtIMEIRetur.EditValue = ""
        Me.txtIMEIRetur.Location = New System.Drawing.Point(135, 101)
        Me.txtIMEIRetur.Name = "txtIMEIRetur"
        Me.txtIMEIRetur.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIMEIRetur.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtIMEIRetur.Properties.Appearance.Options.UseFont = True
        Me.txtIMEIRetur.Properties.Appearance.Options.UseForeColor = True
        Me.txtIMEIRetur.Properties.MaxLength = 2
        Me.txtIMEIRetur.Properties.ReadOnly = True
        Me.txtIMEIRetur.Size = New System.Drawing.Size(180, 20)
        Me.txtIMEIRetur.TabIndex = 82
        Me.txtIMEIRetur.TabStop = False
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Appearance.Options.UseForeColor = True
        Me.LabelControl5.Location = New System.Drawing.Point(16, 104)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(58, 14)
        Me.LabelControl5.TabIndex = 83
        Me.LabelControl5.Text = "IMEI Retur"
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.Appearance.Options.UseForeColor = True
        Me.LabelControl6.Appearance.Options.UseTextOptions = True
        Me.LabelControl6.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl6.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl6.Location = New System.Drawing.Point(16, 12)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(299, 19)
        Me.LabelControl6.TabIndex = 85
        Me.LabelControl6.Text = "Edit Harga Transaksi Retur Service"
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl7.Appearance.Options.UseFont = True
        Me.LabelControl7.Appearance.Options.UseForeColor = True
        Me.LabelControl7.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl7.LineVisible = True
        Me.LabelControl7.Location = New System.Drawing.Point(16, 33)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(299, 16)
        Me.LabelControl7.TabIndex = 86
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl8.Appearance.Options.UseFont = True
        Me.LabelControl8.Appearance.Options.UseForeColor = True
        Me.LabelControl8.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl8.LineVisible = True
        Me.LabelControl8.Location = New System.Drawing.Point(16, 242)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(299, 12)
        Me.LabelControl8.TabIndex = 87
        '
        'SimpleButton2
        '
        Me.SimpleButton2.ImageOptions.Image = CType(resources.GetObject("SimpleButton2.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton2.Location = New System.Drawing.Point(231, 260)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(84, 40)
        Me.SimpleButton2.TabIndex = 89
        Me.SimpleButton2.Text = "Cancel"
        '
        'SimpleButton1
        '
        Me.SimpleButton1.ImageOptions.Image = CType(resources.GetObject("SimpleButton1.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton1.Location = New System.Drawing.Point(135, 260)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(94, 40)
        Me.SimpleButton1.TabIndex = 88
        Me.SimpleButton1.Text = "Simpan"
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl10.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl10.Appearance.Options.UseFont = True
        Me.LabelControl10.Appearance.Options.UseForeColor = True
        Me.LabelControl10.Location = New System.Drawing.Point(125, 150)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl10.TabIndex = 92
        Me.LabelControl10.Text = ":"
        Me.LabelControl10.Visible = False
        '
        'txtRecnum
        '
        Me.txtRecnum.EditValue = ""
        Me.txtRecnum.Location = New System.Drawing.Point(135, 147)
        Me.txtRecnum.Name = "txtRecnum"
        Me.txtRecnum.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRecnum.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtRecnum.Properties.Appearance.Options.UseFont = True
        Me.txtRecnum.Properties.Appearance.Options.UseForeColor = True
        Me.txtRecnum.Properties.MaxLength = 2
        Me.txtRecnum.Properties.ReadOnly = True
        Me.txtRecnum.Size = New System.Drawing.Size(180, 20)
        Me.txtRecnum.TabIndex = 90
        Me.txtRecnum.TabStop = False
        '
        'LabelControl11
        '
        Me.LabelControl11.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl11.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl11.Appearance.Options.UseFont = True
        Me.LabelControl11.Appearance.Options.UseForeColor = True
        Me.LabelControl11.Location = New System.Drawing.Point(16, 150)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(40, 14)
        Me.LabelControl11.TabIndex = 91
        Me.LabelControl11.Text = "Rec. ID"
        '
        'txtID
        '
        Me.txtID.EditValue = ""
        Me.txtID.Location = New System.Drawing.Point(135, 55)
        Me.txtID.Name = "txtID"
        Me.txtID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtID.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtID.Properties.Appearance.Options.UseFont = True
        Me.txtID.Properties.Appearance.Options.UseForeColor = True
        Me.txtID.Properties.MaxLength = 2
        Me.txtID.Properties.ReadOnly = True
        Me.txtID.Size = New System.Drawing.Size(16, 20)
        Me.txtID.TabIndex = 93
        Me.txtID.TabStop = False
        '
        'LabelControl12
        '
        Me.LabelControl12.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl12.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl12.Appearance.Options.UseFont = True
        Me.LabelControl12.Appearance.Options.UseForeColor = True
        Me.LabelControl12.Location = New System.Drawing.Point(125, 127)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl12.TabIndex = 96
        Me.LabelControl12.Text = ":"
        Me.LabelControl12.Visible = False
        '
        'txtNamaBarang
        '
        Me.txtNamaBarang.EditValue = ""
        Me.txtNamaBarang.Location = New System.Drawing.Point(135, 124)
        Me.txtNamaBarang.Name = "txtNamaBarang"
        Me.txtNamaBarang.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaBarang.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaBarang.Properties.Appearance.Options.UseFont = True
        Me.txtNamaBarang.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaBarang.Properties.MaxLength = 2
        Me.txtNamaBarang.Properties.ReadOnly = True
        Me.txtNamaBarang.Size = New System.Drawing.Size(180, 20)
        Me.txtNamaBarang.TabIndex = 94
        Me.txtNamaBarang.TabStop = False
        '
        'LabelControl13
        '
        Me.LabelControl13.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl13.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl13.Appearance.Options.UseFont = True
        Me.LabelControl13.Appearance.Options.UseForeColor = True
        Me.LabelControl13.Location = New System.Drawing.Point(16, 127)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(71, 14)
        Me.LabelControl13.TabIndex = 95
        Me.LabelControl13.Text = "Nama Barang"
        '
        'txtHargaModal
        '
        Me.txtHargaModal.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtHargaModal.Location = New System.Drawing.Point(135, 170)
        Me.txtHargaModal.Name = "txtHargaModal"
        Me.txtHargaModal.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHargaModal.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtHargaModal.Properties.Appearance.Options.UseFont = True
        Me.txtHargaModal.Properties.Appearance.Options.UseForeColor = True
        Me.txtHargaModal.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtHargaModal.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtHargaModal.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtHargaModal.Properties.MaxLength = 20
        Me.txtHargaModal.Properties.NullText = "0"
        Me.txtHargaModal.Size = New System.Drawing.Size(180, 20)
        Me.txtHargaModal.TabIndex = 97
        Me.txtHargaModal.Visible = False
        '
        'lblModal
        '
        Me.lblModal.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModal.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblModal.Appearance.Options.UseFont = True
        Me.lblModal.Appearance.Options.UseForeColor = True
        Me.lblModal.Location = New System.Drawing.Point(16, 173)
        Me.lblModal.Name = "lblModal"
        Me.lblModal.Size = New System.Drawing.Size(102, 14)
        Me.lblModal.TabIndex = 98
        Me.lblModal.Text = "Harga Modal (HPP)"
        Me.lblModal.Visible = False
        '
        'lblTitik
        '
        Me.lblTitik.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitik.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblTitik.Appearance.Options.UseFont = True
        Me.lblTitik.Appearance.Options.UseForeColor = True
        Me.lblTitik.Location = New System.Drawing.Point(125, 173)
        Me.lblTitik.Name = "lblTitik"
        Me.lblTitik.Size = New System.Drawing.Size(4, 14)
        Me.lblTitik.TabIndex = 99
        Me.lblTitik.Text = ":"
        Me.lblTitik.Visible = False
        '
        'frmEditHargaReturService
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(330, 311)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtHargaModal)
        Me.Controls.Add(Me.lblModal)
        Me.Controls.Add(Me.lblTitik)
        Me.Controls.Add(Me.LabelControl12)
        Me.Controls.Add(Me.txtNamaBarang)
        Me.Controls.Add(Me.LabelControl13)
        Me.Controls.Add(Me.txtID)
        Me.Controls.Add(Me.LabelControl10)
        Me.Controls.Add(Me.txtRecnum)
        Me.Controls.Add(Me.LabelControl11)
        Me.Controls.Add(Me.SimpleButton2)
        Me.Controls.Add(Me.SimpleButton1)
        Me.Controls.Add(Me.LabelControl8)
        Me.Controls.Add(Me.LabelControl7)
        Me.Controls.Add(Me.LabelControl6)
        Me.Controls.Add(Me.LabelControl4)
        Me.Controls.Add(Me.txtIMEIRetur)
        Me.Controls.Add(Me.LabelControl5)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.txtTransaksi)
        Me.Controls.Add(Me.LabelControl3)
        Me.Controls.Add(Me.LabelControl9)
        Me.Controls.Add(Me.txtFaktur)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.txtHarga1)
        Me.Controls.Add(Me.lblHarga1)
        Me.Controls.Add(Me.lblTitik1)
        Me.Controls.Add(Me.txtHarga2)
        Me.Controls.Add(Me.lblTitik2)
        Me.Controls.Add(Me.lblHarga2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Name = "frmEditHargaReturService"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.txtHarga1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHarga2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFaktur.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTransaksi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtIMEIRetur.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRecnum.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaBarang.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHargaModal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtHarga1 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents lblHarga1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblTitik1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtHarga2 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents lblTitik2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblHarga2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Public WithEvents txtFaktur As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Public WithEvents txtTransaksi As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Public WithEvents txtIMEIRetur As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Public WithEvents txtRecnum As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Public WithEvents txtID As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Public WithEvents txtNamaBarang As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtHargaModal As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents lblModal As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblTitik As DevExpress.XtraEditors.LabelControl
End Class
