<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTerimaRetur2Input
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTerimaRetur2Input))
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.txtKode = New DevExpress.XtraEditors.TextEdit()
        Me.txtKLP = New DevExpress.XtraEditors.TextEdit()
        Me.txtSNPengganti = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaBarang2 = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl32 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl29 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.txtHarga2 = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.txtGD2 = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNamaGD2 = New DevExpress.XtraEditors.TextEdit()
        Me.memoKerusakan = New DevExpress.XtraEditors.MemoEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.txtKodeRetur = New DevExpress.XtraEditors.TextEdit()
        Me.txtKlpRetur = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl25 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl24 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl23 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.txtHarga = New DevExpress.XtraEditors.SpinEdit()
        Me.txtSNLama = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaBarang = New DevExpress.XtraEditors.TextEdit()
        Me.txtNoFaktur = New DevExpress.XtraEditors.TextEdit()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.txtNamaGDRetur = New DevExpress.XtraEditors.TextEdit()
        Me.txtGDRetur = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        CType(Me.txtKode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKLP.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSNPengganti.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaBarang2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHarga2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGD2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaGD2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.memoKerusakan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKodeRetur.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKlpRetur.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHarga.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSNLama.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaBarang.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNoFaktur.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.txtNamaGDRetur.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGDRetur.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Appearance.Options.UseForeColor = True
        Me.LabelControl1.Location = New System.Drawing.Point(101, 29)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl1.TabIndex = 77
        Me.LabelControl1.Text = ":"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Appearance.Options.UseForeColor = True
        Me.LabelControl2.Location = New System.Drawing.Point(101, 52)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl2.TabIndex = 76
        Me.LabelControl2.Text = ":"
        '
        'txtKode
        '
        Me.txtKode.EditValue = ""
        Me.txtKode.Location = New System.Drawing.Point(325, 26)
        Me.txtKode.Name = "txtKode"
        Me.txtKode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKode.Properties.Appearance.Options.UseFont = True
        Me.txtKode.Properties.MaxLength = 2
        Me.txtKode.Properties.ReadOnly = True
        Me.txtKode.Size = New System.Drawing.Size(24, 20)
        Me.txtKode.TabIndex = 75
        Me.txtKode.TabStop = False
        Me.txtKode.Visible = False
        '
        'txtKLP
        '
        Me.txtKLP.EditValue = ""
        Me.txtKLP.Location = New System.Drawing.Point(295, 26)
        Me.txtKLP.Name = "txtKLP"
        Me.txtKLP.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKLP.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtKLP.Properties.Appearance.Options.UseFont = True
        Me.txtKLP.Properties.Appearance.Options.UseForeColor = True
        Me.txtKLP.Properties.MaxLength = 2
        Me.txtKLP.Properties.ReadOnly = True
        Me.txtKLP.Size = New System.Drawing.Size(24, 20)
        Me.txtKLP.TabIndex = 74
        Me.txtKLP.TabStop = False
        Me.txtKLP.Visible = False
        '
        'txtSNPengganti
        '
        Me.txtSNPengganti.Location = New System.Drawing.Point(111, 26)
        Me.txtSNPengganti.Name = "txtSNPengganti"
        Me.txtSNPengganti.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSNPengganti.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtSNPengganti.Properties.Appearance.Options.UseFont = True
        Me.txtSNPengganti.Properties.Appearance.Options.UseForeColor = True
        Me.txtSNPengganti.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSNPengganti.Properties.MaxLength = 20
        Me.txtSNPengganti.Size = New System.Drawing.Size(180, 20)
        Me.txtSNPengganti.TabIndex = 0
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl10.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl10.Appearance.Options.UseFont = True
        Me.LabelControl10.Appearance.Options.UseForeColor = True
        Me.LabelControl10.Location = New System.Drawing.Point(15, 29)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(19, 14)
        Me.LabelControl10.TabIndex = 72
        Me.LabelControl10.Text = "SN "
        '
        'txtNamaBarang2
        '
        Me.txtNamaBarang2.Location = New System.Drawing.Point(111, 49)
        Me.txtNamaBarang2.Name = "txtNamaBarang2"
        Me.txtNamaBarang2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaBarang2.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaBarang2.Properties.Appearance.Options.UseFont = True
        Me.txtNamaBarang2.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaBarang2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtNamaBarang2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNamaBarang2.Properties.MaxLength = 5
        Me.txtNamaBarang2.Size = New System.Drawing.Size(365, 20)
        Me.txtNamaBarang2.TabIndex = 1
        '
        'LabelControl11
        '
        Me.LabelControl11.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl11.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl11.Appearance.Options.UseFont = True
        Me.LabelControl11.Appearance.Options.UseForeColor = True
        Me.LabelControl11.Location = New System.Drawing.Point(15, 52)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(41, 14)
        Me.LabelControl11.TabIndex = 73
        Me.LabelControl11.Text = "Barang "
        '
        'LabelControl32
        '
        Me.LabelControl32.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl32.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl32.Appearance.Options.UseFont = True
        Me.LabelControl32.Appearance.Options.UseForeColor = True
        Me.LabelControl32.Location = New System.Drawing.Point(245, 151)
        Me.LabelControl32.Name = "LabelControl32"
        Me.LabelControl32.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl32.TabIndex = 69
        Me.LabelControl32.Text = ":"
        '
        'LabelControl29
        '
        Me.LabelControl29.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl29.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl29.Appearance.Options.UseFont = True
        Me.LabelControl29.Appearance.Options.UseForeColor = True
        Me.LabelControl29.Location = New System.Drawing.Point(101, 75)
        Me.LabelControl29.Name = "LabelControl29"
        Me.LabelControl29.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl29.TabIndex = 66
        Me.LabelControl29.Text = ":"
        '
        'LabelControl15
        '
        Me.LabelControl15.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl15.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl15.Appearance.Options.UseFont = True
        Me.LabelControl15.Appearance.Options.UseForeColor = True
        Me.LabelControl15.Location = New System.Drawing.Point(103, 151)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(134, 14)
        Me.LabelControl15.TabIndex = 61
        Me.LabelControl15.Text = "Harga Modal Imei Terima"
        '
        'txtHarga2
        '
        Me.txtHarga2.EditValue = New Decimal(0)
        Me.txtHarga2.Location = New System.Drawing.Point(255, 148)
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
        Me.txtHarga2.Size = New System.Drawing.Size(107, 20)
        Me.txtHarga2.TabIndex = 3
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl9.Appearance.Options.UseFont = True
        Me.LabelControl9.Appearance.Options.UseForeColor = True
        Me.LabelControl9.Location = New System.Drawing.Point(15, 75)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(46, 14)
        Me.LabelControl9.TabIndex = 41
        Me.LabelControl9.Text = "Gudang "
        '
        'txtGD2
        '
        Me.txtGD2.Location = New System.Drawing.Point(111, 72)
        Me.txtGD2.Name = "txtGD2"
        Me.txtGD2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGD2.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtGD2.Properties.Appearance.Options.UseFont = True
        Me.txtGD2.Properties.Appearance.Options.UseForeColor = True
        Me.txtGD2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtGD2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtGD2.Properties.MaxLength = 5
        Me.txtGD2.Size = New System.Drawing.Size(57, 20)
        Me.txtGD2.TabIndex = 2
        '
        'txtNamaGD2
        '
        Me.txtNamaGD2.EditValue = ""
        Me.txtNamaGD2.Location = New System.Drawing.Point(172, 72)
        Me.txtNamaGD2.Name = "txtNamaGD2"
        Me.txtNamaGD2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaGD2.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaGD2.Properties.Appearance.Options.UseFont = True
        Me.txtNamaGD2.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaGD2.Properties.MaxLength = 2
        Me.txtNamaGD2.Properties.ReadOnly = True
        Me.txtNamaGD2.Size = New System.Drawing.Size(304, 20)
        Me.txtNamaGD2.TabIndex = 43
        Me.txtNamaGD2.TabStop = False
        '
        'memoKerusakan
        '
        Me.memoKerusakan.Location = New System.Drawing.Point(111, 118)
        Me.memoKerusakan.Name = "memoKerusakan"
        Me.memoKerusakan.Properties.ReadOnly = True
        Me.memoKerusakan.Size = New System.Drawing.Size(365, 63)
        Me.memoKerusakan.TabIndex = 68
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Location = New System.Drawing.Point(101, 121)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl3.TabIndex = 67
        Me.LabelControl3.Text = ":"
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Location = New System.Drawing.Point(14, 121)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(55, 14)
        Me.LabelControl5.TabIndex = 66
        Me.LabelControl5.Text = "Kerusakan"
        '
        'txtKodeRetur
        '
        Me.txtKodeRetur.EditValue = ""
        Me.txtKodeRetur.Location = New System.Drawing.Point(401, 49)
        Me.txtKodeRetur.Name = "txtKodeRetur"
        Me.txtKodeRetur.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKodeRetur.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtKodeRetur.Properties.Appearance.Options.UseFont = True
        Me.txtKodeRetur.Properties.Appearance.Options.UseForeColor = True
        Me.txtKodeRetur.Properties.MaxLength = 2
        Me.txtKodeRetur.Properties.ReadOnly = True
        Me.txtKodeRetur.Size = New System.Drawing.Size(36, 20)
        Me.txtKodeRetur.TabIndex = 64
        Me.txtKodeRetur.TabStop = False
        Me.txtKodeRetur.Visible = False
        '
        'txtKlpRetur
        '
        Me.txtKlpRetur.EditValue = ""
        Me.txtKlpRetur.Location = New System.Drawing.Point(362, 49)
        Me.txtKlpRetur.Name = "txtKlpRetur"
        Me.txtKlpRetur.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKlpRetur.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtKlpRetur.Properties.Appearance.Options.UseFont = True
        Me.txtKlpRetur.Properties.Appearance.Options.UseForeColor = True
        Me.txtKlpRetur.Properties.MaxLength = 2
        Me.txtKlpRetur.Properties.ReadOnly = True
        Me.txtKlpRetur.Size = New System.Drawing.Size(36, 20)
        Me.txtKlpRetur.TabIndex = 63
        Me.txtKlpRetur.TabStop = False
        Me.txtKlpRetur.Visible = False
        '
        'LabelControl25
        '
        Me.LabelControl25.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl25.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl25.Appearance.Options.UseFont = True
        Me.LabelControl25.Appearance.Options.UseForeColor = True
        Me.LabelControl25.Location = New System.Drawing.Point(245, 128)
        Me.LabelControl25.Name = "LabelControl25"
        Me.LabelControl25.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl25.TabIndex = 62
        Me.LabelControl25.Text = ":"
        '
        'LabelControl24
        '
        Me.LabelControl24.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl24.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl24.Appearance.Options.UseFont = True
        Me.LabelControl24.Appearance.Options.UseForeColor = True
        Me.LabelControl24.Location = New System.Drawing.Point(101, 75)
        Me.LabelControl24.Name = "LabelControl24"
        Me.LabelControl24.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl24.TabIndex = 61
        Me.LabelControl24.Text = ":"
        '
        'LabelControl23
        '
        Me.LabelControl23.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl23.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl23.Appearance.Options.UseFont = True
        Me.LabelControl23.Appearance.Options.UseForeColor = True
        Me.LabelControl23.Location = New System.Drawing.Point(101, 29)
        Me.LabelControl23.Name = "LabelControl23"
        Me.LabelControl23.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl23.TabIndex = 60
        Me.LabelControl23.Text = ":"
        '
        'LabelControl14
        '
        Me.LabelControl14.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl14.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl14.Appearance.Options.UseFont = True
        Me.LabelControl14.Appearance.Options.UseForeColor = True
        Me.LabelControl14.Location = New System.Drawing.Point(103, 128)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(127, 14)
        Me.LabelControl14.TabIndex = 59
        Me.LabelControl14.Text = "Harga Modal Imei Retur"
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Appearance.Options.UseForeColor = True
        Me.LabelControl4.Location = New System.Drawing.Point(14, 29)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(19, 14)
        Me.LabelControl4.TabIndex = 31
        Me.LabelControl4.Text = "SN "
        '
        'txtHarga
        '
        Me.txtHarga.EditValue = New Decimal(0)
        Me.txtHarga.Location = New System.Drawing.Point(255, 125)
        Me.txtHarga.Name = "txtHarga"
        Me.txtHarga.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHarga.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtHarga.Properties.Appearance.Options.UseFont = True
        Me.txtHarga.Properties.Appearance.Options.UseForeColor = True
        Me.txtHarga.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtHarga.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtHarga.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtHarga.Properties.MaxLength = 20
        Me.txtHarga.Properties.NullText = "0"
        Me.txtHarga.Size = New System.Drawing.Size(107, 20)
        Me.txtHarga.TabIndex = 1
        '
        'txtSNLama
        '
        Me.txtSNLama.Location = New System.Drawing.Point(111, 26)
        Me.txtSNLama.Name = "txtSNLama"
        Me.txtSNLama.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSNLama.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtSNLama.Properties.Appearance.Options.UseFont = True
        Me.txtSNLama.Properties.Appearance.Options.UseForeColor = True
        Me.txtSNLama.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtSNLama.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSNLama.Properties.MaxLength = 20
        Me.txtSNLama.Size = New System.Drawing.Size(180, 20)
        Me.txtSNLama.TabIndex = 0
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.Appearance.Options.UseForeColor = True
        Me.LabelControl6.Location = New System.Drawing.Point(14, 75)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(41, 14)
        Me.LabelControl6.TabIndex = 33
        Me.LabelControl6.Text = "Barang "
        '
        'txtNamaBarang
        '
        Me.txtNamaBarang.EditValue = ""
        Me.txtNamaBarang.Location = New System.Drawing.Point(111, 72)
        Me.txtNamaBarang.Name = "txtNamaBarang"
        Me.txtNamaBarang.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaBarang.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaBarang.Properties.Appearance.Options.UseFont = True
        Me.txtNamaBarang.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaBarang.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNamaBarang.Properties.MaxLength = 2
        Me.txtNamaBarang.Properties.ReadOnly = True
        Me.txtNamaBarang.Size = New System.Drawing.Size(365, 20)
        Me.txtNamaBarang.TabIndex = 1
        Me.txtNamaBarang.TabStop = False
        '
        'txtNoFaktur
        '
        Me.txtNoFaktur.EditValue = ""
        Me.txtNoFaktur.Location = New System.Drawing.Point(111, 49)
        Me.txtNoFaktur.Name = "txtNoFaktur"
        Me.txtNoFaktur.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNoFaktur.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNoFaktur.Properties.Appearance.Options.UseFont = True
        Me.txtNoFaktur.Properties.Appearance.Options.UseForeColor = True
        Me.txtNoFaktur.Properties.MaxLength = 2
        Me.txtNoFaktur.Properties.ReadOnly = True
        Me.txtNoFaktur.Size = New System.Drawing.Size(180, 20)
        Me.txtNoFaktur.TabIndex = 38
        Me.txtNoFaktur.TabStop = False
        '
        'SimpleButton2
        '
        Me.SimpleButton2.ImageOptions.Image = CType(resources.GetObject("SimpleButton2.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton2.Location = New System.Drawing.Point(424, 305)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(75, 34)
        Me.SimpleButton2.TabIndex = 3
        Me.SimpleButton2.Text = "Cancel"
        '
        'SimpleButton1
        '
        Me.SimpleButton1.ImageOptions.Image = CType(resources.GetObject("SimpleButton1.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton1.Location = New System.Drawing.Point(347, 305)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(75, 34)
        Me.SimpleButton1.TabIndex = 2
        Me.SimpleButton1.Text = "Simpan"
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.txtNamaGDRetur)
        Me.GroupControl1.Controls.Add(Me.txtGDRetur)
        Me.GroupControl1.Controls.Add(Me.LabelControl13)
        Me.GroupControl1.Controls.Add(Me.LabelControl16)
        Me.GroupControl1.Controls.Add(Me.LabelControl7)
        Me.GroupControl1.Controls.Add(Me.LabelControl8)
        Me.GroupControl1.Controls.Add(Me.memoKerusakan)
        Me.GroupControl1.Controls.Add(Me.txtSNLama)
        Me.GroupControl1.Controls.Add(Me.LabelControl3)
        Me.GroupControl1.Controls.Add(Me.txtNoFaktur)
        Me.GroupControl1.Controls.Add(Me.LabelControl5)
        Me.GroupControl1.Controls.Add(Me.txtNamaBarang)
        Me.GroupControl1.Controls.Add(Me.LabelControl6)
        Me.GroupControl1.Controls.Add(Me.txtKodeRetur)
        Me.GroupControl1.Controls.Add(Me.txtKlpRetur)
        Me.GroupControl1.Controls.Add(Me.LabelControl4)
        Me.GroupControl1.Controls.Add(Me.LabelControl24)
        Me.GroupControl1.Controls.Add(Me.LabelControl23)
        Me.GroupControl1.Location = New System.Drawing.Point(9, 9)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(490, 188)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Imei Retur"
        '
        'txtNamaGDRetur
        '
        Me.txtNamaGDRetur.EditValue = ""
        Me.txtNamaGDRetur.Location = New System.Drawing.Point(171, 95)
        Me.txtNamaGDRetur.Name = "txtNamaGDRetur"
        Me.txtNamaGDRetur.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaGDRetur.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaGDRetur.Properties.Appearance.Options.UseFont = True
        Me.txtNamaGDRetur.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaGDRetur.Properties.MaxLength = 2
        Me.txtNamaGDRetur.Properties.ReadOnly = True
        Me.txtNamaGDRetur.Size = New System.Drawing.Size(305, 20)
        Me.txtNamaGDRetur.TabIndex = 80
        Me.txtNamaGDRetur.TabStop = False
        '
        'txtGDRetur
        '
        Me.txtGDRetur.Location = New System.Drawing.Point(111, 95)
        Me.txtGDRetur.Name = "txtGDRetur"
        Me.txtGDRetur.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGDRetur.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtGDRetur.Properties.Appearance.Options.UseFont = True
        Me.txtGDRetur.Properties.Appearance.Options.UseForeColor = True
        Me.txtGDRetur.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtGDRetur.Properties.MaxLength = 5
        Me.txtGDRetur.Properties.ReadOnly = True
        Me.txtGDRetur.Size = New System.Drawing.Size(57, 20)
        Me.txtGDRetur.TabIndex = 78
        Me.txtGDRetur.TabStop = False
        '
        'LabelControl13
        '
        Me.LabelControl13.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl13.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl13.Appearance.Options.UseFont = True
        Me.LabelControl13.Appearance.Options.UseForeColor = True
        Me.LabelControl13.Location = New System.Drawing.Point(101, 98)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl13.TabIndex = 81
        Me.LabelControl13.Text = ":"
        '
        'LabelControl16
        '
        Me.LabelControl16.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl16.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl16.Appearance.Options.UseFont = True
        Me.LabelControl16.Appearance.Options.UseForeColor = True
        Me.LabelControl16.Location = New System.Drawing.Point(15, 98)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(46, 14)
        Me.LabelControl16.TabIndex = 79
        Me.LabelControl16.Text = "Gudang "
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl7.Appearance.Options.UseFont = True
        Me.LabelControl7.Appearance.Options.UseForeColor = True
        Me.LabelControl7.Location = New System.Drawing.Point(14, 52)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(49, 14)
        Me.LabelControl7.TabIndex = 74
        Me.LabelControl7.Text = "No Retur"
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl8.Appearance.Options.UseFont = True
        Me.LabelControl8.Appearance.Options.UseForeColor = True
        Me.LabelControl8.Location = New System.Drawing.Point(101, 52)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl8.TabIndex = 75
        Me.LabelControl8.Text = ":"
        '
        'GroupControl2
        '
        Me.GroupControl2.Controls.Add(Me.LabelControl1)
        Me.GroupControl2.Controls.Add(Me.txtNamaBarang2)
        Me.GroupControl2.Controls.Add(Me.LabelControl2)
        Me.GroupControl2.Controls.Add(Me.txtNamaGD2)
        Me.GroupControl2.Controls.Add(Me.txtGD2)
        Me.GroupControl2.Controls.Add(Me.LabelControl9)
        Me.GroupControl2.Controls.Add(Me.txtKode)
        Me.GroupControl2.Controls.Add(Me.LabelControl11)
        Me.GroupControl2.Controls.Add(Me.txtSNPengganti)
        Me.GroupControl2.Controls.Add(Me.LabelControl10)
        Me.GroupControl2.Controls.Add(Me.txtKLP)
        Me.GroupControl2.Controls.Add(Me.LabelControl29)
        Me.GroupControl2.Location = New System.Drawing.Point(9, 200)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(490, 99)
        Me.GroupControl2.TabIndex = 1
        Me.GroupControl2.Text = "Imei Terima"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.LabelControl12)
        Me.PanelControl1.Controls.Add(Me.txtHarga)
        Me.PanelControl1.Controls.Add(Me.LabelControl14)
        Me.PanelControl1.Controls.Add(Me.LabelControl25)
        Me.PanelControl1.Controls.Add(Me.txtHarga2)
        Me.PanelControl1.Controls.Add(Me.LabelControl32)
        Me.PanelControl1.Controls.Add(Me.LabelControl15)
        Me.PanelControl1.Location = New System.Drawing.Point(9, 9)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(490, 290)
        Me.PanelControl1.TabIndex = 4
        Me.PanelControl1.Visible = False
        '
        'LabelControl12
        '
        Me.LabelControl12.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl12.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl12.Appearance.Options.UseFont = True
        Me.LabelControl12.Appearance.Options.UseForeColor = True
        Me.LabelControl12.Appearance.Options.UseTextOptions = True
        Me.LabelControl12.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl12.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.LabelControl12.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl12.Location = New System.Drawing.Point(14, 16)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(462, 50)
        Me.LabelControl12.TabIndex = 71
        Me.LabelControl12.Text = "Karena barang retur berbeda dengan barang yang diterima, maka harus diinput untuk" &
    " harga modal baru terlebih dahulu untuk dijadikan patokan dalam perhitungan Laba" &
    "/Rugi."
        '
        'frmTerimaRetur2Input
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(506, 345)
        Me.ControlBox = False
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.GroupControl2)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.SimpleButton2)
        Me.Controls.Add(Me.SimpleButton1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Name = "frmTerimaRetur2Input"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Input :"
        CType(Me.txtKode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKLP.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSNPengganti.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaBarang2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHarga2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGD2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaGD2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.memoKerusakan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKodeRetur.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKlpRetur.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHarga.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSNLama.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaBarang.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNoFaktur.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.txtNamaGDRetur.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGDRetur.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl32 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl29 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtHarga2 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtGD2 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtNamaGD2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtKodeRetur As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtKlpRetur As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl25 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl24 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl23 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtHarga As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtSNLama As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaBarang As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtNoFaktur As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtKode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtKLP As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtNamaBarang2 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtSNPengganti As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents memoKerusakan As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaGDRetur As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtGDRetur As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
End Class
