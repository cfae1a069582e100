<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPromptPelanggan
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPromptPelanggan))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.HyperLinkEdit2 = New DevExpress.XtraEditors.HyperLinkEdit()
        Me.HyperLinkEdit1 = New DevExpress.XtraEditors.HyperLinkEdit()
        Me.luSalesman = New DevExpress.XtraEditors.LookUpEdit()
        Me.luWilayah = New DevExpress.XtraEditors.LookUpEdit()
        Me.chkAktif = New DevExpress.XtraEditors.CheckEdit()
        Me.txtNamaKlpHarga = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl26 = New DevExpress.XtraEditors.LabelControl()
        Me.txtKlpHarga = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl25 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl24 = New DevExpress.XtraEditors.LabelControl()
        Me.txtBatasKredit = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl23 = New DevExpress.XtraEditors.LabelControl()
        Me.txtKreditLimit = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl22 = New DevExpress.XtraEditors.LabelControl()
        Me.txtDisc = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl21 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl20 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaSalesman = New DevExpress.XtraEditors.TextEdit()
        Me.txtNamaKlp = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.txtEmail = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.txtHP = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.txtFax = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.txtKontak = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.txtKode = New DevExpress.XtraEditors.TextEdit()
        Me.txtTelp = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.txtAL2 = New DevExpress.XtraEditors.TextEdit()
        Me.txtNama = New DevExpress.XtraEditors.TextEdit()
        Me.txtAL1 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.txtKlp = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtSalesman = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNPWP = New DevExpress.XtraEditors.TextEdit()
        Me.cboPiutang = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.txtTerms = New DevExpress.XtraEditors.SpinEdit()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.cmdTabel = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdCetak = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdHapus = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdUbah = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdKeluar = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSimpan = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdTambah = New DevExpress.XtraEditors.SimpleButton()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl27 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl28 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl29 = New DevExpress.XtraEditors.LabelControl()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.HyperLinkEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HyperLinkEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luSalesman.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luWilayah.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkAktif.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaKlpHarga.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKlpHarga.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBatasKredit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKreditLimit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDisc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaSalesman.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaKlp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEmail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHP.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFax.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKontak.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTelp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAL2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNama.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAL1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKlp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSalesman.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNPWP.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboPiutang.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTerms.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.LabelControl29)
        Me.PanelControl1.Controls.Add(Me.LabelControl6)
        Me.PanelControl1.Controls.Add(Me.LabelControl7)
        Me.PanelControl1.Controls.Add(Me.LabelControl8)
        Me.PanelControl1.Controls.Add(Me.LabelControl9)
        Me.PanelControl1.Controls.Add(Me.LabelControl13)
        Me.PanelControl1.Controls.Add(Me.LabelControl12)
        Me.PanelControl1.Controls.Add(Me.LabelControl10)
        Me.PanelControl1.Controls.Add(Me.LabelControl27)
        Me.PanelControl1.Controls.Add(Me.LabelControl28)
        Me.PanelControl1.Controls.Add(Me.HyperLinkEdit2)
        Me.PanelControl1.Controls.Add(Me.HyperLinkEdit1)
        Me.PanelControl1.Controls.Add(Me.luSalesman)
        Me.PanelControl1.Controls.Add(Me.luWilayah)
        Me.PanelControl1.Controls.Add(Me.chkAktif)
        Me.PanelControl1.Controls.Add(Me.txtNamaKlpHarga)
        Me.PanelControl1.Controls.Add(Me.LabelControl26)
        Me.PanelControl1.Controls.Add(Me.txtKlpHarga)
        Me.PanelControl1.Controls.Add(Me.LabelControl25)
        Me.PanelControl1.Controls.Add(Me.LabelControl24)
        Me.PanelControl1.Controls.Add(Me.txtBatasKredit)
        Me.PanelControl1.Controls.Add(Me.LabelControl23)
        Me.PanelControl1.Controls.Add(Me.txtKreditLimit)
        Me.PanelControl1.Controls.Add(Me.LabelControl22)
        Me.PanelControl1.Controls.Add(Me.txtDisc)
        Me.PanelControl1.Controls.Add(Me.LabelControl21)
        Me.PanelControl1.Controls.Add(Me.LabelControl20)
        Me.PanelControl1.Controls.Add(Me.LabelControl19)
        Me.PanelControl1.Controls.Add(Me.txtNamaSalesman)
        Me.PanelControl1.Controls.Add(Me.txtNamaKlp)
        Me.PanelControl1.Controls.Add(Me.LabelControl18)
        Me.PanelControl1.Controls.Add(Me.LabelControl17)
        Me.PanelControl1.Controls.Add(Me.LabelControl16)
        Me.PanelControl1.Controls.Add(Me.txtEmail)
        Me.PanelControl1.Controls.Add(Me.LabelControl15)
        Me.PanelControl1.Controls.Add(Me.txtHP)
        Me.PanelControl1.Controls.Add(Me.LabelControl14)
        Me.PanelControl1.Controls.Add(Me.txtFax)
        Me.PanelControl1.Controls.Add(Me.LabelControl11)
        Me.PanelControl1.Controls.Add(Me.txtKontak)
        Me.PanelControl1.Controls.Add(Me.LabelControl4)
        Me.PanelControl1.Controls.Add(Me.txtKode)
        Me.PanelControl1.Controls.Add(Me.txtTelp)
        Me.PanelControl1.Controls.Add(Me.LabelControl1)
        Me.PanelControl1.Controls.Add(Me.LabelControl5)
        Me.PanelControl1.Controls.Add(Me.LabelControl2)
        Me.PanelControl1.Controls.Add(Me.txtAL2)
        Me.PanelControl1.Controls.Add(Me.txtNama)
        Me.PanelControl1.Controls.Add(Me.txtAL1)
        Me.PanelControl1.Controls.Add(Me.LabelControl3)
        Me.PanelControl1.Controls.Add(Me.txtKlp)
        Me.PanelControl1.Controls.Add(Me.txtSalesman)
        Me.PanelControl1.Controls.Add(Me.txtNPWP)
        Me.PanelControl1.Controls.Add(Me.cboPiutang)
        Me.PanelControl1.Controls.Add(Me.txtTerms)
        Me.PanelControl1.Location = New System.Drawing.Point(8, 7)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(626, 240)
        Me.PanelControl1.TabIndex = 3
        '
        'HyperLinkEdit2
        '
        Me.HyperLinkEdit2.EditValue = "Tambah Salesman - [Shift+S]"
        Me.HyperLinkEdit2.Location = New System.Drawing.Point(473, 192)
        Me.HyperLinkEdit2.Name = "HyperLinkEdit2"
        Me.HyperLinkEdit2.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.HyperLinkEdit2.Properties.Appearance.Options.UseBackColor = True
        Me.HyperLinkEdit2.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.HyperLinkEdit2.Size = New System.Drawing.Size(152, 18)
        Me.HyperLinkEdit2.TabIndex = 44
        '
        'HyperLinkEdit1
        '
        Me.HyperLinkEdit1.EditValue = "Tambah Wilayah - [Shift+W]"
        Me.HyperLinkEdit1.Location = New System.Drawing.Point(473, 169)
        Me.HyperLinkEdit1.Name = "HyperLinkEdit1"
        Me.HyperLinkEdit1.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.HyperLinkEdit1.Properties.Appearance.Options.UseBackColor = True
        Me.HyperLinkEdit1.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.HyperLinkEdit1.Size = New System.Drawing.Size(150, 18)
        Me.HyperLinkEdit1.TabIndex = 43
        '
        'luSalesman
        '
        Me.luSalesman.Location = New System.Drawing.Point(85, 191)
        Me.luSalesman.Name = "luSalesman"
        Me.luSalesman.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luSalesman.Properties.Appearance.Options.UseFont = True
        Me.luSalesman.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luSalesman.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1)
        Me.luSalesman.Properties.NullText = ""
        Me.luSalesman.Size = New System.Drawing.Size(83, 20)
        Me.luSalesman.TabIndex = 42
        '
        'luWilayah
        '
        Me.luWilayah.Location = New System.Drawing.Point(85, 168)
        Me.luWilayah.Name = "luWilayah"
        Me.luWilayah.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luWilayah.Properties.Appearance.Options.UseFont = True
        Me.luWilayah.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luWilayah.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1)
        Me.luWilayah.Properties.NullText = ""
        Me.luWilayah.Size = New System.Drawing.Size(83, 20)
        Me.luWilayah.TabIndex = 41
        '
        'chkAktif
        '
        Me.chkAktif.Location = New System.Drawing.Point(714, 242)
        Me.chkAktif.Name = "chkAktif"
        Me.chkAktif.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAktif.Properties.Appearance.Options.UseFont = True
        Me.chkAktif.Properties.Caption = "AKTIF"
        Me.chkAktif.Size = New System.Drawing.Size(171, 19)
        Me.chkAktif.TabIndex = 40
        Me.chkAktif.Visible = False
        '
        'txtNamaKlpHarga
        '
        Me.txtNamaKlpHarga.Location = New System.Drawing.Point(877, 98)
        Me.txtNamaKlpHarga.Name = "txtNamaKlpHarga"
        Me.txtNamaKlpHarga.Properties.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaKlpHarga.Properties.Appearance.Options.UseFont = True
        Me.txtNamaKlpHarga.Properties.MaxLength = 20
        Me.txtNamaKlpHarga.Properties.ReadOnly = True
        Me.txtNamaKlpHarga.Size = New System.Drawing.Size(158, 24)
        Me.txtNamaKlpHarga.TabIndex = 39
        Me.txtNamaKlpHarga.TabStop = False
        Me.txtNamaKlpHarga.Visible = False
        '
        'LabelControl26
        '
        Me.LabelControl26.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl26.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.LabelControl26.Appearance.Options.UseFont = True
        Me.LabelControl26.Appearance.Options.UseForeColor = True
        Me.LabelControl26.Location = New System.Drawing.Point(695, 101)
        Me.LabelControl26.Name = "LabelControl26"
        Me.LabelControl26.Size = New System.Drawing.Size(87, 17)
        Me.LabelControl26.TabIndex = 38
        Me.LabelControl26.Text = "Klp. Harga :"
        Me.LabelControl26.Visible = False
        '
        'txtKlpHarga
        '
        Me.txtKlpHarga.Location = New System.Drawing.Point(790, 98)
        Me.txtKlpHarga.Name = "txtKlpHarga"
        Me.txtKlpHarga.Properties.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKlpHarga.Properties.Appearance.Options.UseFont = True
        Me.txtKlpHarga.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtKlpHarga.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtKlpHarga.Properties.MaxLength = 20
        Me.txtKlpHarga.Size = New System.Drawing.Size(81, 24)
        Me.txtKlpHarga.TabIndex = 37
        Me.txtKlpHarga.Visible = False
        '
        'LabelControl25
        '
        Me.LabelControl25.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl25.Appearance.Options.UseFont = True
        Me.LabelControl25.Location = New System.Drawing.Point(870, 159)
        Me.LabelControl25.Name = "LabelControl25"
        Me.LabelControl25.Size = New System.Drawing.Size(13, 17)
        Me.LabelControl25.TabIndex = 36
        Me.LabelControl25.Text = "%"
        Me.LabelControl25.Visible = False
        '
        'LabelControl24
        '
        Me.LabelControl24.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl24.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.LabelControl24.Appearance.Options.UseFont = True
        Me.LabelControl24.Appearance.Options.UseForeColor = True
        Me.LabelControl24.Location = New System.Drawing.Point(697, 215)
        Me.LabelControl24.Name = "LabelControl24"
        Me.LabelControl24.Size = New System.Drawing.Size(109, 17)
        Me.LabelControl24.TabIndex = 35
        Me.LabelControl24.Text = "Saldo Piutang :"
        Me.LabelControl24.Visible = False
        '
        'txtBatasKredit
        '
        Me.txtBatasKredit.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtBatasKredit.Location = New System.Drawing.Point(811, 212)
        Me.txtBatasKredit.Name = "txtBatasKredit"
        Me.txtBatasKredit.Properties.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBatasKredit.Properties.Appearance.Options.UseFont = True
        Me.txtBatasKredit.Properties.DisplayFormat.FormatString = "n"
        Me.txtBatasKredit.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtBatasKredit.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtBatasKredit.Properties.MaxLength = 20
        Me.txtBatasKredit.Size = New System.Drawing.Size(145, 24)
        Me.txtBatasKredit.TabIndex = 16
        Me.txtBatasKredit.Visible = False
        '
        'LabelControl23
        '
        Me.LabelControl23.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl23.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.LabelControl23.Appearance.Options.UseFont = True
        Me.LabelControl23.Appearance.Options.UseForeColor = True
        Me.LabelControl23.Location = New System.Drawing.Point(697, 187)
        Me.LabelControl23.Name = "LabelControl23"
        Me.LabelControl23.Size = New System.Drawing.Size(93, 17)
        Me.LabelControl23.TabIndex = 33
        Me.LabelControl23.Text = "Kredit Limit :"
        Me.LabelControl23.Visible = False
        '
        'txtKreditLimit
        '
        Me.txtKreditLimit.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtKreditLimit.Location = New System.Drawing.Point(811, 184)
        Me.txtKreditLimit.Name = "txtKreditLimit"
        Me.txtKreditLimit.Properties.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKreditLimit.Properties.Appearance.Options.UseFont = True
        Me.txtKreditLimit.Properties.DisplayFormat.FormatString = "n"
        Me.txtKreditLimit.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtKreditLimit.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtKreditLimit.Properties.MaxLength = 20
        Me.txtKreditLimit.Size = New System.Drawing.Size(145, 24)
        Me.txtKreditLimit.TabIndex = 15
        Me.txtKreditLimit.Visible = False
        '
        'LabelControl22
        '
        Me.LabelControl22.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl22.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.LabelControl22.Appearance.Options.UseFont = True
        Me.LabelControl22.Appearance.Options.UseForeColor = True
        Me.LabelControl22.Location = New System.Drawing.Point(697, 159)
        Me.LabelControl22.Name = "LabelControl22"
        Me.LabelControl22.Size = New System.Drawing.Size(59, 17)
        Me.LabelControl22.TabIndex = 31
        Me.LabelControl22.Text = "Diskon :"
        Me.LabelControl22.Visible = False
        '
        'txtDisc
        '
        Me.txtDisc.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtDisc.Location = New System.Drawing.Point(811, 156)
        Me.txtDisc.Name = "txtDisc"
        Me.txtDisc.Properties.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDisc.Properties.Appearance.Options.UseFont = True
        Me.txtDisc.Properties.DisplayFormat.FormatString = "n"
        Me.txtDisc.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtDisc.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtDisc.Properties.MaxLength = 20
        Me.txtDisc.Properties.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.txtDisc.Size = New System.Drawing.Size(55, 24)
        Me.txtDisc.TabIndex = 14
        Me.txtDisc.Visible = False
        '
        'LabelControl21
        '
        Me.LabelControl21.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl21.Appearance.Options.UseFont = True
        Me.LabelControl21.Location = New System.Drawing.Point(132, 217)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Size = New System.Drawing.Size(19, 14)
        Me.LabelControl21.TabIndex = 29
        Me.LabelControl21.Text = "hari"
        '
        'LabelControl20
        '
        Me.LabelControl20.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl20.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl20.Appearance.Options.UseFont = True
        Me.LabelControl20.Appearance.Options.UseForeColor = True
        Me.LabelControl20.Location = New System.Drawing.Point(13, 217)
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Size = New System.Drawing.Size(38, 14)
        Me.LabelControl20.TabIndex = 27
        Me.LabelControl20.Text = "Terms "
        '
        'LabelControl19
        '
        Me.LabelControl19.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl19.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.LabelControl19.Appearance.Options.UseFont = True
        Me.LabelControl19.Appearance.Options.UseForeColor = True
        Me.LabelControl19.Location = New System.Drawing.Point(697, 131)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(64, 17)
        Me.LabelControl19.TabIndex = 26
        Me.LabelControl19.Text = "Piutang :"
        Me.LabelControl19.Visible = False
        '
        'txtNamaSalesman
        '
        Me.txtNamaSalesman.Location = New System.Drawing.Point(171, 191)
        Me.txtNamaSalesman.Name = "txtNamaSalesman"
        Me.txtNamaSalesman.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaSalesman.Properties.Appearance.Options.UseFont = True
        Me.txtNamaSalesman.Properties.MaxLength = 20
        Me.txtNamaSalesman.Properties.ReadOnly = True
        Me.txtNamaSalesman.Size = New System.Drawing.Size(296, 20)
        Me.txtNamaSalesman.TabIndex = 24
        Me.txtNamaSalesman.TabStop = False
        '
        'txtNamaKlp
        '
        Me.txtNamaKlp.Location = New System.Drawing.Point(171, 168)
        Me.txtNamaKlp.Name = "txtNamaKlp"
        Me.txtNamaKlp.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaKlp.Properties.Appearance.Options.UseFont = True
        Me.txtNamaKlp.Properties.MaxLength = 20
        Me.txtNamaKlp.Properties.ReadOnly = True
        Me.txtNamaKlp.Size = New System.Drawing.Size(296, 20)
        Me.txtNamaKlp.TabIndex = 23
        Me.txtNamaKlp.TabStop = False
        '
        'LabelControl18
        '
        Me.LabelControl18.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl18.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl18.Appearance.Options.UseFont = True
        Me.LabelControl18.Appearance.Options.UseForeColor = True
        Me.LabelControl18.Location = New System.Drawing.Point(13, 194)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(54, 14)
        Me.LabelControl18.TabIndex = 22
        Me.LabelControl18.Text = "Salesman "
        '
        'LabelControl17
        '
        Me.LabelControl17.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl17.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl17.Appearance.Options.UseFont = True
        Me.LabelControl17.Appearance.Options.UseForeColor = True
        Me.LabelControl17.Location = New System.Drawing.Point(13, 171)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(45, 14)
        Me.LabelControl17.TabIndex = 20
        Me.LabelControl17.Text = "Wilayah "
        '
        'LabelControl16
        '
        Me.LabelControl16.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl16.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.LabelControl16.Appearance.Options.UseFont = True
        Me.LabelControl16.Appearance.Options.UseForeColor = True
        Me.LabelControl16.Location = New System.Drawing.Point(695, 71)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(54, 17)
        Me.LabelControl16.TabIndex = 18
        Me.LabelControl16.Text = "NPWP :"
        Me.LabelControl16.Visible = False
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(790, 40)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Properties.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmail.Properties.Appearance.Options.UseFont = True
        Me.txtEmail.Properties.MaxLength = 30
        Me.txtEmail.Size = New System.Drawing.Size(245, 24)
        Me.txtEmail.TabIndex = 8
        Me.txtEmail.Visible = False
        '
        'LabelControl15
        '
        Me.LabelControl15.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl15.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.LabelControl15.Appearance.Options.UseFont = True
        Me.LabelControl15.Appearance.Options.UseForeColor = True
        Me.LabelControl15.Location = New System.Drawing.Point(695, 43)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(49, 17)
        Me.LabelControl15.TabIndex = 16
        Me.LabelControl15.Text = "Email :"
        Me.LabelControl15.Visible = False
        '
        'txtHP
        '
        Me.txtHP.Location = New System.Drawing.Point(790, 12)
        Me.txtHP.Name = "txtHP"
        Me.txtHP.Properties.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHP.Properties.Appearance.Options.UseFont = True
        Me.txtHP.Properties.MaxLength = 20
        Me.txtHP.Size = New System.Drawing.Size(245, 24)
        Me.txtHP.TabIndex = 7
        Me.txtHP.Visible = False
        '
        'LabelControl14
        '
        Me.LabelControl14.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl14.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.LabelControl14.Appearance.Options.UseFont = True
        Me.LabelControl14.Appearance.Options.UseForeColor = True
        Me.LabelControl14.Location = New System.Drawing.Point(751, 12)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(30, 17)
        Me.LabelControl14.TabIndex = 14
        Me.LabelControl14.Text = "HP :"
        Me.LabelControl14.Visible = False
        '
        'txtFax
        '
        Me.txtFax.Location = New System.Drawing.Point(85, 145)
        Me.txtFax.Name = "txtFax"
        Me.txtFax.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFax.Properties.Appearance.Options.UseFont = True
        Me.txtFax.Properties.MaxLength = 20
        Me.txtFax.Size = New System.Drawing.Size(145, 20)
        Me.txtFax.TabIndex = 6
        '
        'LabelControl11
        '
        Me.LabelControl11.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl11.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl11.Appearance.Options.UseFont = True
        Me.LabelControl11.Appearance.Options.UseForeColor = True
        Me.LabelControl11.Location = New System.Drawing.Point(13, 148)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(22, 14)
        Me.LabelControl11.TabIndex = 12
        Me.LabelControl11.Text = "Fax "
        '
        'txtKontak
        '
        Me.txtKontak.Location = New System.Drawing.Point(85, 53)
        Me.txtKontak.Name = "txtKontak"
        Me.txtKontak.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKontak.Properties.Appearance.Options.UseFont = True
        Me.txtKontak.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtKontak.Properties.MaxLength = 30
        Me.txtKontak.Size = New System.Drawing.Size(382, 20)
        Me.txtKontak.TabIndex = 2
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Appearance.Options.UseForeColor = True
        Me.LabelControl4.Location = New System.Drawing.Point(13, 56)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(42, 14)
        Me.LabelControl4.TabIndex = 10
        Me.LabelControl4.Text = "Kontak "
        '
        'txtKode
        '
        Me.txtKode.EditValue = ""
        Me.txtKode.Location = New System.Drawing.Point(85, 7)
        Me.txtKode.Name = "txtKode"
        Me.txtKode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKode.Properties.Appearance.Options.UseFont = True
        Me.txtKode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtKode.Properties.MaxLength = 5
        Me.txtKode.Size = New System.Drawing.Size(81, 20)
        Me.txtKode.TabIndex = 0
        '
        'txtTelp
        '
        Me.txtTelp.Location = New System.Drawing.Point(85, 122)
        Me.txtTelp.Name = "txtTelp"
        Me.txtTelp.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTelp.Properties.Appearance.Options.UseFont = True
        Me.txtTelp.Properties.MaxLength = 50
        Me.txtTelp.Size = New System.Drawing.Size(382, 20)
        Me.txtTelp.TabIndex = 5
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Appearance.Options.UseForeColor = True
        Me.LabelControl1.Location = New System.Drawing.Point(13, 10)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(32, 14)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Kode "
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Appearance.Options.UseForeColor = True
        Me.LabelControl5.Location = New System.Drawing.Point(13, 125)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(32, 14)
        Me.LabelControl5.TabIndex = 8
        Me.LabelControl5.Text = "Telp. "
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Appearance.Options.UseForeColor = True
        Me.LabelControl2.Location = New System.Drawing.Point(13, 33)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(34, 14)
        Me.LabelControl2.TabIndex = 2
        Me.LabelControl2.Text = "Nama "
        '
        'txtAL2
        '
        Me.txtAL2.Location = New System.Drawing.Point(85, 99)
        Me.txtAL2.Name = "txtAL2"
        Me.txtAL2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAL2.Properties.Appearance.Options.UseFont = True
        Me.txtAL2.Properties.MaxLength = 50
        Me.txtAL2.Size = New System.Drawing.Size(382, 20)
        Me.txtAL2.TabIndex = 4
        '
        'txtNama
        '
        Me.txtNama.Location = New System.Drawing.Point(85, 30)
        Me.txtNama.Name = "txtNama"
        Me.txtNama.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNama.Properties.Appearance.Options.UseFont = True
        Me.txtNama.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNama.Properties.MaxLength = 30
        Me.txtNama.Size = New System.Drawing.Size(382, 20)
        Me.txtNama.TabIndex = 1
        '
        'txtAL1
        '
        Me.txtAL1.Location = New System.Drawing.Point(85, 76)
        Me.txtAL1.Name = "txtAL1"
        Me.txtAL1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAL1.Properties.Appearance.Options.UseFont = True
        Me.txtAL1.Properties.MaxLength = 50
        Me.txtAL1.Size = New System.Drawing.Size(382, 20)
        Me.txtAL1.TabIndex = 3
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Appearance.Options.UseForeColor = True
        Me.LabelControl3.Location = New System.Drawing.Point(13, 79)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(41, 14)
        Me.LabelControl3.TabIndex = 4
        Me.LabelControl3.Text = "Alamat "
        '
        'txtKlp
        '
        Me.txtKlp.Location = New System.Drawing.Point(709, 245)
        Me.txtKlp.Name = "txtKlp"
        Me.txtKlp.Properties.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKlp.Properties.Appearance.Options.UseFont = True
        Me.txtKlp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtKlp.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtKlp.Properties.MaxLength = 20
        Me.txtKlp.Size = New System.Drawing.Size(81, 24)
        Me.txtKlp.TabIndex = 10
        Me.txtKlp.Visible = False
        '
        'txtSalesman
        '
        Me.txtSalesman.Location = New System.Drawing.Point(709, 273)
        Me.txtSalesman.Name = "txtSalesman"
        Me.txtSalesman.Properties.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSalesman.Properties.Appearance.Options.UseFont = True
        Me.txtSalesman.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtSalesman.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSalesman.Properties.MaxLength = 20
        Me.txtSalesman.Size = New System.Drawing.Size(81, 24)
        Me.txtSalesman.TabIndex = 11
        Me.txtSalesman.Visible = False
        '
        'txtNPWP
        '
        Me.txtNPWP.Location = New System.Drawing.Point(790, 68)
        Me.txtNPWP.Name = "txtNPWP"
        Me.txtNPWP.Properties.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNPWP.Properties.Appearance.Options.UseFont = True
        Me.txtNPWP.Properties.MaxLength = 30
        Me.txtNPWP.Size = New System.Drawing.Size(245, 24)
        Me.txtNPWP.TabIndex = 9
        Me.txtNPWP.Visible = False
        '
        'cboPiutang
        '
        Me.cboPiutang.Location = New System.Drawing.Point(811, 128)
        Me.cboPiutang.Name = "cboPiutang"
        Me.cboPiutang.Properties.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPiutang.Properties.Appearance.Options.UseFont = True
        Me.cboPiutang.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboPiutang.Properties.Items.AddRange(New Object() {"1. Ya", "2. Tidak"})
        Me.cboPiutang.Properties.MaxLength = 20
        Me.cboPiutang.Size = New System.Drawing.Size(93, 24)
        Me.cboPiutang.TabIndex = 12
        Me.cboPiutang.Visible = False
        '
        'txtTerms
        '
        Me.txtTerms.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTerms.Location = New System.Drawing.Point(85, 214)
        Me.txtTerms.Name = "txtTerms"
        Me.txtTerms.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTerms.Properties.Appearance.Options.UseFont = True
        Me.txtTerms.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtTerms.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.txtTerms.Properties.MaxLength = 3
        Me.txtTerms.Size = New System.Drawing.Size(44, 20)
        Me.txtTerms.TabIndex = 13
        Me.txtTerms.TabStop = False
        '
        'PanelControl2
        '
        Me.PanelControl2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl2.Controls.Add(Me.cmdTabel)
        Me.PanelControl2.Controls.Add(Me.cmdCetak)
        Me.PanelControl2.Controls.Add(Me.cmdHapus)
        Me.PanelControl2.Controls.Add(Me.cmdUbah)
        Me.PanelControl2.Location = New System.Drawing.Point(684, 12)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(69, 42)
        Me.PanelControl2.TabIndex = 6
        Me.PanelControl2.Visible = False
        '
        'cmdTabel
        '
        Me.cmdTabel.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTabel.Appearance.Options.UseFont = True
        Me.cmdTabel.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.cmdTabel.Location = New System.Drawing.Point(344, 7)
        Me.cmdTabel.Name = "cmdTabel"
        Me.cmdTabel.Size = New System.Drawing.Size(110, 29)
        Me.cmdTabel.TabIndex = 3
        Me.cmdTabel.Text = "&Tabel-F7"
        '
        'cmdCetak
        '
        Me.cmdCetak.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCetak.Appearance.Options.UseFont = True
        Me.cmdCetak.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.cmdCetak.Location = New System.Drawing.Point(456, 7)
        Me.cmdCetak.Name = "cmdCetak"
        Me.cmdCetak.Size = New System.Drawing.Size(110, 29)
        Me.cmdCetak.TabIndex = 4
        Me.cmdCetak.Text = "&Cetak-F8"
        '
        'cmdHapus
        '
        Me.cmdHapus.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHapus.Appearance.Options.UseFont = True
        Me.cmdHapus.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.cmdHapus.Location = New System.Drawing.Point(232, 7)
        Me.cmdHapus.Name = "cmdHapus"
        Me.cmdHapus.Size = New System.Drawing.Size(110, 29)
        Me.cmdHapus.TabIndex = 2
        Me.cmdHapus.Text = "&Hapus-F6"
        '
        'cmdUbah
        '
        Me.cmdUbah.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUbah.Appearance.Options.UseFont = True
        Me.cmdUbah.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.cmdUbah.Location = New System.Drawing.Point(120, 7)
        Me.cmdUbah.Name = "cmdUbah"
        Me.cmdUbah.Size = New System.Drawing.Size(110, 29)
        Me.cmdUbah.TabIndex = 1
        Me.cmdUbah.Text = "&Ubah-F5"
        '
        'cmdKeluar
        '
        Me.cmdKeluar.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdKeluar.Appearance.Options.UseFont = True
        Me.cmdKeluar.ImageOptions.Image = CType(resources.GetObject("cmdKeluar.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdKeluar.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.cmdKeluar.Location = New System.Drawing.Point(229, 5)
        Me.cmdKeluar.Name = "cmdKeluar"
        Me.cmdKeluar.Size = New System.Drawing.Size(110, 29)
        Me.cmdKeluar.TabIndex = 6
        Me.cmdKeluar.Text = "&Keluar-Esc"
        '
        'cmdSimpan
        '
        Me.cmdSimpan.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSimpan.Appearance.Options.UseFont = True
        Me.cmdSimpan.ImageOptions.Image = CType(resources.GetObject("cmdSimpan.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdSimpan.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.cmdSimpan.Location = New System.Drawing.Point(117, 5)
        Me.cmdSimpan.Name = "cmdSimpan"
        Me.cmdSimpan.Size = New System.Drawing.Size(110, 29)
        Me.cmdSimpan.TabIndex = 5
        Me.cmdSimpan.Text = "&Simpan-F12"
        '
        'cmdTambah
        '
        Me.cmdTambah.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTambah.Appearance.Options.UseFont = True
        Me.cmdTambah.ImageOptions.Image = CType(resources.GetObject("cmdTambah.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdTambah.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.cmdTambah.Location = New System.Drawing.Point(5, 5)
        Me.cmdTambah.Name = "cmdTambah"
        Me.cmdTambah.Size = New System.Drawing.Size(110, 29)
        Me.cmdTambah.TabIndex = 0
        Me.cmdTambah.Text = "&Tambah-F4"
        '
        'PanelControl3
        '
        Me.PanelControl3.Controls.Add(Me.cmdKeluar)
        Me.PanelControl3.Controls.Add(Me.cmdTambah)
        Me.PanelControl3.Controls.Add(Me.cmdSimpan)
        Me.PanelControl3.Location = New System.Drawing.Point(8, 253)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(626, 39)
        Me.PanelControl3.TabIndex = 7
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.Appearance.Options.UseForeColor = True
        Me.LabelControl6.Location = New System.Drawing.Point(75, 194)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl6.TabIndex = 54
        Me.LabelControl6.Text = ":"
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl7.Appearance.Options.UseFont = True
        Me.LabelControl7.Appearance.Options.UseForeColor = True
        Me.LabelControl7.Location = New System.Drawing.Point(75, 171)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl7.TabIndex = 53
        Me.LabelControl7.Text = ":"
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl8.Appearance.Options.UseFont = True
        Me.LabelControl8.Appearance.Options.UseForeColor = True
        Me.LabelControl8.Location = New System.Drawing.Point(75, 148)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl8.TabIndex = 52
        Me.LabelControl8.Text = ":"
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl9.Appearance.Options.UseFont = True
        Me.LabelControl9.Appearance.Options.UseForeColor = True
        Me.LabelControl9.Location = New System.Drawing.Point(75, 125)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl9.TabIndex = 51
        Me.LabelControl9.Text = ":"
        '
        'LabelControl13
        '
        Me.LabelControl13.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl13.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl13.Appearance.Options.UseFont = True
        Me.LabelControl13.Appearance.Options.UseForeColor = True
        Me.LabelControl13.Location = New System.Drawing.Point(75, 102)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl13.TabIndex = 50
        Me.LabelControl13.Text = ":"
        '
        'LabelControl12
        '
        Me.LabelControl12.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl12.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl12.Appearance.Options.UseFont = True
        Me.LabelControl12.Appearance.Options.UseForeColor = True
        Me.LabelControl12.Location = New System.Drawing.Point(75, 79)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl12.TabIndex = 49
        Me.LabelControl12.Text = ":"
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl10.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl10.Appearance.Options.UseFont = True
        Me.LabelControl10.Appearance.Options.UseForeColor = True
        Me.LabelControl10.Location = New System.Drawing.Point(75, 56)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl10.TabIndex = 48
        Me.LabelControl10.Text = ":"
        '
        'LabelControl27
        '
        Me.LabelControl27.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl27.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl27.Appearance.Options.UseFont = True
        Me.LabelControl27.Appearance.Options.UseForeColor = True
        Me.LabelControl27.Location = New System.Drawing.Point(75, 33)
        Me.LabelControl27.Name = "LabelControl27"
        Me.LabelControl27.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl27.TabIndex = 47
        Me.LabelControl27.Text = ":"
        '
        'LabelControl28
        '
        Me.LabelControl28.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl28.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl28.Appearance.Options.UseFont = True
        Me.LabelControl28.Appearance.Options.UseForeColor = True
        Me.LabelControl28.Location = New System.Drawing.Point(75, 10)
        Me.LabelControl28.Name = "LabelControl28"
        Me.LabelControl28.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl28.TabIndex = 46
        Me.LabelControl28.Text = ":"
        '
        'LabelControl29
        '
        Me.LabelControl29.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl29.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl29.Appearance.Options.UseFont = True
        Me.LabelControl29.Appearance.Options.UseForeColor = True
        Me.LabelControl29.Location = New System.Drawing.Point(75, 217)
        Me.LabelControl29.Name = "LabelControl29"
        Me.LabelControl29.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl29.TabIndex = 55
        Me.LabelControl29.Text = ":"
        '
        'frmPromptPelanggan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(641, 298)
        Me.Controls.Add(Me.PanelControl3)
        Me.Controls.Add(Me.PanelControl2)
        Me.Controls.Add(Me.PanelControl1)
        Me.KeyPreview = True
        Me.Name = "frmPromptPelanggan"
        Me.Text = "Input Master Pelanggan :"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.HyperLinkEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HyperLinkEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luSalesman.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luWilayah.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkAktif.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaKlpHarga.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKlpHarga.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBatasKredit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKreditLimit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDisc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaSalesman.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaKlp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEmail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHP.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFax.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKontak.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTelp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAL2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNama.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAL1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKlp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSalesman.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNPWP.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboPiutang.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTerms.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents chkAktif As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents txtNamaKlpHarga As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl26 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtKlpHarga As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl25 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl24 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtBatasKredit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl23 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtKreditLimit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl22 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtDisc As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl21 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl20 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl19 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaSalesman As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtNamaKlp As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl18 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl17 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtEmail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtHP As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtFax As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtKontak As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtKode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtTelp As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtAL2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtNama As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtAL1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtKlp As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtSalesman As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtNPWP As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cboPiutang As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtTerms As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cmdKeluar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdTabel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdCetak As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSimpan As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdHapus As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdUbah As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdTambah As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents luSalesman As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luWilayah As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents HyperLinkEdit2 As DevExpress.XtraEditors.HyperLinkEdit
    Friend WithEvents HyperLinkEdit1 As DevExpress.XtraEditors.HyperLinkEdit
    Friend WithEvents LabelControl29 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl27 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl28 As DevExpress.XtraEditors.LabelControl
End Class
