<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGantiRetur2Input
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGantiRetur2Input))
        Me.txtKodeGanti = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl32 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl31 = New DevExpress.XtraEditors.LabelControl()
        Me.txtKlpGanti = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl29 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaBarang2 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.txtHarga2 = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl30 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.txtSNPengganti = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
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
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.txtRecnum = New DevExpress.XtraEditors.TextEdit()
        Me.txtHargaModal = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.SimpleButton3 = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.txtKodeGanti.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKlpGanti.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaBarang2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHarga2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSNPengganti.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.txtRecnum.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHargaModal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtKodeGanti
        '
        Me.txtKodeGanti.EditValue = ""
        Me.txtKodeGanti.Location = New System.Drawing.Point(335, 26)
        Me.txtKodeGanti.Name = "txtKodeGanti"
        Me.txtKodeGanti.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKodeGanti.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtKodeGanti.Properties.Appearance.Options.UseFont = True
        Me.txtKodeGanti.Properties.Appearance.Options.UseForeColor = True
        Me.txtKodeGanti.Properties.MaxLength = 2
        Me.txtKodeGanti.Properties.ReadOnly = True
        Me.txtKodeGanti.Size = New System.Drawing.Size(36, 20)
        Me.txtKodeGanti.TabIndex = 71
        Me.txtKodeGanti.TabStop = False
        Me.txtKodeGanti.Visible = False
        '
        'LabelControl32
        '
        Me.LabelControl32.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl32.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl32.Appearance.Options.UseFont = True
        Me.LabelControl32.Appearance.Options.UseForeColor = True
        Me.LabelControl32.Location = New System.Drawing.Point(245, 216)
        Me.LabelControl32.Name = "LabelControl32"
        Me.LabelControl32.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl32.TabIndex = 69
        Me.LabelControl32.Text = ":"
        '
        'LabelControl31
        '
        Me.LabelControl31.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl31.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl31.Appearance.Options.UseFont = True
        Me.LabelControl31.Appearance.Options.UseForeColor = True
        Me.LabelControl31.Location = New System.Drawing.Point(101, 52)
        Me.LabelControl31.Name = "LabelControl31"
        Me.LabelControl31.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl31.TabIndex = 68
        Me.LabelControl31.Text = ":"
        '
        'txtKlpGanti
        '
        Me.txtKlpGanti.EditValue = ""
        Me.txtKlpGanti.Location = New System.Drawing.Point(296, 26)
        Me.txtKlpGanti.Name = "txtKlpGanti"
        Me.txtKlpGanti.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKlpGanti.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtKlpGanti.Properties.Appearance.Options.UseFont = True
        Me.txtKlpGanti.Properties.Appearance.Options.UseForeColor = True
        Me.txtKlpGanti.Properties.MaxLength = 2
        Me.txtKlpGanti.Properties.ReadOnly = True
        Me.txtKlpGanti.Size = New System.Drawing.Size(36, 20)
        Me.txtKlpGanti.TabIndex = 70
        Me.txtKlpGanti.TabStop = False
        Me.txtKlpGanti.Visible = False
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
        Me.LabelControl15.Location = New System.Drawing.Point(120, 216)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(87, 14)
        Me.LabelControl15.TabIndex = 61
        Me.LabelControl15.Text = "Harga Jual Ganti"
        '
        'txtNamaBarang2
        '
        Me.txtNamaBarang2.EditValue = ""
        Me.txtNamaBarang2.Location = New System.Drawing.Point(111, 49)
        Me.txtNamaBarang2.Name = "txtNamaBarang2"
        Me.txtNamaBarang2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaBarang2.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaBarang2.Properties.Appearance.Options.UseFont = True
        Me.txtNamaBarang2.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaBarang2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNamaBarang2.Properties.MaxLength = 2
        Me.txtNamaBarang2.Properties.ReadOnly = True
        Me.txtNamaBarang2.Size = New System.Drawing.Size(365, 20)
        Me.txtNamaBarang2.TabIndex = 2
        Me.txtNamaBarang2.TabStop = False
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
        Me.LabelControl11.TabIndex = 48
        Me.LabelControl11.Text = "Barang "
        '
        'txtHarga2
        '
        Me.txtHarga2.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtHarga2.Location = New System.Drawing.Point(255, 213)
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
        Me.txtHarga2.TabIndex = 2
        '
        'LabelControl30
        '
        Me.LabelControl30.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl30.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl30.Appearance.Options.UseFont = True
        Me.LabelControl30.Appearance.Options.UseForeColor = True
        Me.LabelControl30.Location = New System.Drawing.Point(101, 29)
        Me.LabelControl30.Name = "LabelControl30"
        Me.LabelControl30.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl30.TabIndex = 67
        Me.LabelControl30.Text = ":"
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
        'txtSNPengganti
        '
        Me.txtSNPengganti.Location = New System.Drawing.Point(111, 26)
        Me.txtSNPengganti.Name = "txtSNPengganti"
        Me.txtSNPengganti.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSNPengganti.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtSNPengganti.Properties.Appearance.Options.UseFont = True
        Me.txtSNPengganti.Properties.Appearance.Options.UseForeColor = True
        Me.txtSNPengganti.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtSNPengganti.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSNPengganti.Properties.MaxLength = 20
        Me.txtSNPengganti.Size = New System.Drawing.Size(181, 20)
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
        Me.LabelControl10.TabIndex = 45
        Me.LabelControl10.Text = "SN "
        '
        'txtGD2
        '
        Me.txtGD2.Location = New System.Drawing.Point(111, 72)
        Me.txtGD2.Name = "txtGD2"
        Me.txtGD2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGD2.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtGD2.Properties.Appearance.Options.UseFont = True
        Me.txtGD2.Properties.Appearance.Options.UseForeColor = True
        Me.txtGD2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtGD2.Properties.MaxLength = 5
        Me.txtGD2.Properties.ReadOnly = True
        Me.txtGD2.Size = New System.Drawing.Size(57, 20)
        Me.txtGD2.TabIndex = 1
        Me.txtGD2.TabStop = False
        '
        'txtNamaGD2
        '
        Me.txtNamaGD2.EditValue = ""
        Me.txtNamaGD2.Location = New System.Drawing.Point(171, 72)
        Me.txtNamaGD2.Name = "txtNamaGD2"
        Me.txtNamaGD2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaGD2.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaGD2.Properties.Appearance.Options.UseFont = True
        Me.txtNamaGD2.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaGD2.Properties.MaxLength = 2
        Me.txtNamaGD2.Properties.ReadOnly = True
        Me.txtNamaGD2.Size = New System.Drawing.Size(305, 20)
        Me.txtNamaGD2.TabIndex = 43
        Me.txtNamaGD2.TabStop = False
        '
        'memoKerusakan
        '
        Me.memoKerusakan.Location = New System.Drawing.Point(111, 118)
        Me.memoKerusakan.Name = "memoKerusakan"
        Me.memoKerusakan.Properties.ReadOnly = True
        Me.memoKerusakan.Size = New System.Drawing.Size(365, 63)
        Me.memoKerusakan.TabIndex = 71
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Location = New System.Drawing.Point(101, 121)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl3.TabIndex = 70
        Me.LabelControl3.Text = ":"
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Location = New System.Drawing.Point(14, 121)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(55, 14)
        Me.LabelControl5.TabIndex = 69
        Me.LabelControl5.Text = "Kerusakan"
        '
        'txtKodeRetur
        '
        Me.txtKodeRetur.EditValue = ""
        Me.txtKodeRetur.Location = New System.Drawing.Point(440, 49)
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
        Me.txtKlpRetur.Location = New System.Drawing.Point(401, 49)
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
        Me.LabelControl25.Location = New System.Drawing.Point(245, 147)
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
        Me.LabelControl14.Location = New System.Drawing.Point(120, 147)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(87, 14)
        Me.LabelControl14.TabIndex = 59
        Me.LabelControl14.Text = "Harga Jual Lama"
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
        Me.txtHarga.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtHarga.Location = New System.Drawing.Point(255, 144)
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
        Me.txtHarga.TabIndex = 2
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
        Me.txtSNLama.Size = New System.Drawing.Size(181, 20)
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
        Me.txtNoFaktur.Size = New System.Drawing.Size(181, 20)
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
        Me.GroupControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.Appearance.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.txtNamaGDRetur)
        Me.GroupControl1.Controls.Add(Me.txtGDRetur)
        Me.GroupControl1.Controls.Add(Me.LabelControl8)
        Me.GroupControl1.Controls.Add(Me.LabelControl12)
        Me.GroupControl1.Controls.Add(Me.LabelControl1)
        Me.GroupControl1.Controls.Add(Me.LabelControl2)
        Me.GroupControl1.Controls.Add(Me.memoKerusakan)
        Me.GroupControl1.Controls.Add(Me.LabelControl3)
        Me.GroupControl1.Controls.Add(Me.txtNoFaktur)
        Me.GroupControl1.Controls.Add(Me.LabelControl5)
        Me.GroupControl1.Controls.Add(Me.txtNamaBarang)
        Me.GroupControl1.Controls.Add(Me.txtKodeRetur)
        Me.GroupControl1.Controls.Add(Me.LabelControl6)
        Me.GroupControl1.Controls.Add(Me.txtKlpRetur)
        Me.GroupControl1.Controls.Add(Me.txtSNLama)
        Me.GroupControl1.Controls.Add(Me.LabelControl24)
        Me.GroupControl1.Controls.Add(Me.LabelControl4)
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
        Me.txtNamaGDRetur.TabIndex = 76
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
        Me.txtGDRetur.TabIndex = 74
        Me.txtGDRetur.TabStop = False
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl8.Appearance.Options.UseFont = True
        Me.LabelControl8.Appearance.Options.UseForeColor = True
        Me.LabelControl8.Location = New System.Drawing.Point(101, 98)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl8.TabIndex = 77
        Me.LabelControl8.Text = ":"
        '
        'LabelControl12
        '
        Me.LabelControl12.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl12.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl12.Appearance.Options.UseFont = True
        Me.LabelControl12.Appearance.Options.UseForeColor = True
        Me.LabelControl12.Location = New System.Drawing.Point(15, 98)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(46, 14)
        Me.LabelControl12.TabIndex = 75
        Me.LabelControl12.Text = "Gudang "
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Appearance.Options.UseForeColor = True
        Me.LabelControl1.Location = New System.Drawing.Point(14, 52)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(53, 14)
        Me.LabelControl1.TabIndex = 72
        Me.LabelControl1.Text = "No. Retur"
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
        Me.LabelControl2.TabIndex = 73
        Me.LabelControl2.Text = ":"
        '
        'GroupControl2
        '
        Me.GroupControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl2.Appearance.Options.UseFont = True
        Me.GroupControl2.Controls.Add(Me.txtKodeGanti)
        Me.GroupControl2.Controls.Add(Me.txtSNPengganti)
        Me.GroupControl2.Controls.Add(Me.txtNamaGD2)
        Me.GroupControl2.Controls.Add(Me.LabelControl31)
        Me.GroupControl2.Controls.Add(Me.txtGD2)
        Me.GroupControl2.Controls.Add(Me.txtKlpGanti)
        Me.GroupControl2.Controls.Add(Me.LabelControl10)
        Me.GroupControl2.Controls.Add(Me.LabelControl29)
        Me.GroupControl2.Controls.Add(Me.LabelControl9)
        Me.GroupControl2.Controls.Add(Me.LabelControl30)
        Me.GroupControl2.Controls.Add(Me.txtNamaBarang2)
        Me.GroupControl2.Controls.Add(Me.LabelControl11)
        Me.GroupControl2.Location = New System.Drawing.Point(9, 200)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(490, 99)
        Me.GroupControl2.TabIndex = 1
        Me.GroupControl2.Text = "Imei Ganti"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.txtRecnum)
        Me.PanelControl1.Controls.Add(Me.txtHargaModal)
        Me.PanelControl1.Controls.Add(Me.LabelControl13)
        Me.PanelControl1.Controls.Add(Me.LabelControl16)
        Me.PanelControl1.Controls.Add(Me.LabelControl7)
        Me.PanelControl1.Controls.Add(Me.txtHarga)
        Me.PanelControl1.Controls.Add(Me.LabelControl14)
        Me.PanelControl1.Controls.Add(Me.LabelControl32)
        Me.PanelControl1.Controls.Add(Me.LabelControl25)
        Me.PanelControl1.Controls.Add(Me.txtHarga2)
        Me.PanelControl1.Controls.Add(Me.LabelControl15)
        Me.PanelControl1.Controls.Add(Me.LabelControl18)
        Me.PanelControl1.Controls.Add(Me.LabelControl17)
        Me.PanelControl1.Location = New System.Drawing.Point(9, 9)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(490, 290)
        Me.PanelControl1.TabIndex = 4
        Me.PanelControl1.Visible = False
        '
        'txtRecnum
        '
        Me.txtRecnum.EditValue = ""
        Me.txtRecnum.Location = New System.Drawing.Point(31, 121)
        Me.txtRecnum.Name = "txtRecnum"
        Me.txtRecnum.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRecnum.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtRecnum.Properties.Appearance.Options.UseFont = True
        Me.txtRecnum.Properties.Appearance.Options.UseForeColor = True
        Me.txtRecnum.Properties.MaxLength = 2
        Me.txtRecnum.Properties.ReadOnly = True
        Me.txtRecnum.Size = New System.Drawing.Size(36, 20)
        Me.txtRecnum.TabIndex = 76
        Me.txtRecnum.TabStop = False
        Me.txtRecnum.Visible = False
        '
        'txtHargaModal
        '
        Me.txtHargaModal.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtHargaModal.Location = New System.Drawing.Point(255, 121)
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
        Me.txtHargaModal.Size = New System.Drawing.Size(107, 20)
        Me.txtHargaModal.TabIndex = 71
        '
        'LabelControl13
        '
        Me.LabelControl13.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl13.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl13.Appearance.Options.UseFont = True
        Me.LabelControl13.Appearance.Options.UseForeColor = True
        Me.LabelControl13.Location = New System.Drawing.Point(120, 124)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(102, 14)
        Me.LabelControl13.TabIndex = 72
        Me.LabelControl13.Text = "Harga Modal (HPP)"
        '
        'LabelControl16
        '
        Me.LabelControl16.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl16.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl16.Appearance.Options.UseFont = True
        Me.LabelControl16.Appearance.Options.UseForeColor = True
        Me.LabelControl16.Location = New System.Drawing.Point(245, 124)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl16.TabIndex = 73
        Me.LabelControl16.Text = ":"
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl7.Appearance.Options.UseFont = True
        Me.LabelControl7.Appearance.Options.UseForeColor = True
        Me.LabelControl7.Appearance.Options.UseTextOptions = True
        Me.LabelControl7.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl7.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.LabelControl7.AutoSizeMode = CType(1, DevExpress.XtraEditors.LabelAutoSizeMode)
        Me.LabelControl7.Location = New System.Drawing.Point(14, 16)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(462, 50)
        Me.LabelControl7.TabIndex = 70
        Me.LabelControl7.Text = "Karena barang retur berbeda dengan barang pengganti, maka harus diinput untuk har" & _
    "ga modal dan harga jual terlebih dahulu untuk dijadikan patokan dalam perhitunga" & _
    "n Laba/Rugi."
        '
        'LabelControl18
        '
        Me.LabelControl18.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl18.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl18.Appearance.Options.UseFont = True
        Me.LabelControl18.Appearance.Options.UseForeColor = True
        Me.LabelControl18.AutoSizeMode = CType(1, DevExpress.XtraEditors.LabelAutoSizeMode)
        Me.LabelControl18.LineLocation = CType(3, DevExpress.XtraEditors.LineLocation)
        Me.LabelControl18.LineVisible = True
        Me.LabelControl18.Location = New System.Drawing.Point(120, 178)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(356, 37)
        Me.LabelControl18.TabIndex = 75
        Me.LabelControl18.Text = "IMEI Ganti"
        '
        'LabelControl17
        '
        Me.LabelControl17.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl17.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl17.Appearance.Options.UseFont = True
        Me.LabelControl17.Appearance.Options.UseForeColor = True
        Me.LabelControl17.AutoSizeMode = CType(1, DevExpress.XtraEditors.LabelAutoSizeMode)
        Me.LabelControl17.LineLocation = CType(3, DevExpress.XtraEditors.LineLocation)
        Me.LabelControl17.LineVisible = True
        Me.LabelControl17.Location = New System.Drawing.Point(120, 86)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(356, 37)
        Me.LabelControl17.TabIndex = 74
        Me.LabelControl17.Text = "IMEI Retur"
        '
        'SimpleButton3
        '
        Me.SimpleButton3.ImageOptions.Image = CType(resources.GetObject("SimpleButton3.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton3.Location = New System.Drawing.Point(264, 305)
        Me.SimpleButton3.Name = "SimpleButton3"
        Me.SimpleButton3.Size = New System.Drawing.Size(81, 34)
        Me.SimpleButton3.TabIndex = 5
        Me.SimpleButton3.Text = "Harga"
        Me.SimpleButton3.Visible = False
        '
        'frmGantiRetur2Input
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(509, 347)
        Me.ControlBox = False
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.SimpleButton3)
        Me.Controls.Add(Me.GroupControl2)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.SimpleButton2)
        Me.Controls.Add(Me.SimpleButton1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Name = "frmGantiRetur2Input"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Input :"
        CType(Me.txtKodeGanti.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKlpGanti.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaBarang2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHarga2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSNPengganti.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.txtRecnum.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHargaModal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LabelControl32 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl31 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl30 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl29 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtHarga2 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtGD2 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtSNPengganti As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtNamaGD2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaBarang2 As DevExpress.XtraEditors.TextEdit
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
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtKodeGanti As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtKlpGanti As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtKodeRetur As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtKlpRetur As DevExpress.XtraEditors.TextEdit
    Friend WithEvents memoKerusakan As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaGDRetur As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtGDRetur As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtHargaModal As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl17 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl18 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SimpleButton3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtRecnum As DevExpress.XtraEditors.TextEdit
End Class
