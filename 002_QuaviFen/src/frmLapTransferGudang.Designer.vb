<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLapTransferGudang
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
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.txtPN_s = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNamaKel = New DevExpress.XtraEditors.TextEdit()
        Me.txtFaktur_d = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.cboSN = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.txtPN = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaGD_ke = New DevExpress.XtraEditors.TextEdit()
        Me.txtFaktur_s = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtGD_ke = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaBarang = New DevExpress.XtraEditors.TextEdit()
        Me.txtToko = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.txtKodeBarang = New DevExpress.XtraEditors.ButtonEdit()
        Me.lblToko = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.txtKlpBarang = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNamaToko = New DevExpress.XtraEditors.TextEdit()
        Me.txtNamaGD_dr = New DevExpress.XtraEditors.TextEdit()
        Me.dtTgl_s = New DevExpress.XtraEditors.DateEdit()
        Me.txtGD_dr = New DevExpress.XtraEditors.ButtonEdit()
        Me.dtTgl_d = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.txtPN_s.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaKel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFaktur_d.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboSN.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPN.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaGD_ke.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFaktur_s.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGD_ke.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaBarang.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtToko.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKodeBarang.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKlpBarang.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaToko.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaGD_dr.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl_s.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl_s.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGD_dr.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl_d.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl_d.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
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
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(877, 479)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Laporan Transfer Gudang"
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.LabelControl11)
        Me.PanelControl2.Controls.Add(Me.txtPN_s)
        Me.PanelControl2.Controls.Add(Me.txtNamaKel)
        Me.PanelControl2.Controls.Add(Me.txtFaktur_d)
        Me.PanelControl2.Controls.Add(Me.LabelControl10)
        Me.PanelControl2.Controls.Add(Me.cboSN)
        Me.PanelControl2.Controls.Add(Me.txtPN)
        Me.PanelControl2.Controls.Add(Me.LabelControl1)
        Me.PanelControl2.Controls.Add(Me.txtNamaGD_ke)
        Me.PanelControl2.Controls.Add(Me.txtFaktur_s)
        Me.PanelControl2.Controls.Add(Me.txtGD_ke)
        Me.PanelControl2.Controls.Add(Me.LabelControl2)
        Me.PanelControl2.Controls.Add(Me.LabelControl8)
        Me.PanelControl2.Controls.Add(Me.LabelControl9)
        Me.PanelControl2.Controls.Add(Me.txtNamaBarang)
        Me.PanelControl2.Controls.Add(Me.txtToko)
        Me.PanelControl2.Controls.Add(Me.LabelControl4)
        Me.PanelControl2.Controls.Add(Me.LabelControl5)
        Me.PanelControl2.Controls.Add(Me.txtKodeBarang)
        Me.PanelControl2.Controls.Add(Me.lblToko)
        Me.PanelControl2.Controls.Add(Me.LabelControl7)
        Me.PanelControl2.Controls.Add(Me.LabelControl6)
        Me.PanelControl2.Controls.Add(Me.txtKlpBarang)
        Me.PanelControl2.Controls.Add(Me.txtNamaToko)
        Me.PanelControl2.Controls.Add(Me.txtNamaGD_dr)
        Me.PanelControl2.Controls.Add(Me.dtTgl_s)
        Me.PanelControl2.Controls.Add(Me.txtGD_dr)
        Me.PanelControl2.Controls.Add(Me.dtTgl_d)
        Me.PanelControl2.Controls.Add(Me.LabelControl3)
        Me.PanelControl2.Location = New System.Drawing.Point(12, 30)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(533, 230)
        Me.PanelControl2.TabIndex = 56
        '
        'LabelControl11
        '
        Me.LabelControl11.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl11.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl11.Location = New System.Drawing.Point(303, 107)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(17, 14)
        Me.LabelControl11.TabIndex = 135
        Me.LabelControl11.Text = "s/d"
        '
        'txtPN_s
        '
        Me.txtPN_s.EditValue = ""
        Me.txtPN_s.Location = New System.Drawing.Point(333, 104)
        Me.txtPN_s.Name = "txtPN_s"
        Me.txtPN_s.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPN_s.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtPN_s.Properties.Appearance.Options.UseFont = True
        Me.txtPN_s.Properties.Appearance.Options.UseForeColor = True
        Me.txtPN_s.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtPN_s.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPN_s.Properties.MaxLength = 20
        Me.txtPN_s.Size = New System.Drawing.Size(181, 20)
        Me.txtPN_s.TabIndex = 7
        '
        'txtNamaKel
        '
        Me.txtNamaKel.Location = New System.Drawing.Point(214, 128)
        Me.txtNamaKel.Name = "txtNamaKel"
        Me.txtNamaKel.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaKel.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaKel.Properties.Appearance.Options.UseFont = True
        Me.txtNamaKel.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaKel.Properties.ReadOnly = True
        Me.txtNamaKel.Size = New System.Drawing.Size(300, 20)
        Me.txtNamaKel.TabIndex = 133
        '
        'txtFaktur_d
        '
        Me.txtFaktur_d.EditValue = ""
        Me.txtFaktur_d.Location = New System.Drawing.Point(114, 8)
        Me.txtFaktur_d.Name = "txtFaktur_d"
        Me.txtFaktur_d.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFaktur_d.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtFaktur_d.Properties.Appearance.Options.UseFont = True
        Me.txtFaktur_d.Properties.Appearance.Options.UseForeColor = True
        Me.txtFaktur_d.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtFaktur_d.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFaktur_d.Properties.MaxLength = 5
        Me.txtFaktur_d.Size = New System.Drawing.Size(181, 20)
        Me.txtFaktur_d.TabIndex = 0
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl10.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl10.Location = New System.Drawing.Point(14, 106)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(28, 14)
        Me.LabelControl10.TabIndex = 55
        Me.LabelControl10.Text = "P/N :"
        '
        'cboSN
        '
        Me.cboSN.EditValue = "1. Tidak"
        Me.cboSN.Location = New System.Drawing.Point(114, 176)
        Me.cboSN.Name = "cboSN"
        Me.cboSN.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSN.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cboSN.Properties.Appearance.Options.UseFont = True
        Me.cboSN.Properties.Appearance.Options.UseForeColor = True
        Me.cboSN.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboSN.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cboSN.Properties.DisplayFormat.FormatString = "d"
        Me.cboSN.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.cboSN.Properties.EditFormat.FormatString = "d"
        Me.cboSN.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.cboSN.Properties.Items.AddRange(New Object() {"1. Tidak", "2. Ya"})
        Me.cboSN.Properties.MaxLength = 5
        Me.cboSN.Size = New System.Drawing.Size(181, 20)
        Me.cboSN.TabIndex = 10
        '
        'txtPN
        '
        Me.txtPN.EditValue = ""
        Me.txtPN.Location = New System.Drawing.Point(114, 104)
        Me.txtPN.Name = "txtPN"
        Me.txtPN.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPN.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtPN.Properties.Appearance.Options.UseFont = True
        Me.txtPN.Properties.Appearance.Options.UseForeColor = True
        Me.txtPN.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtPN.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPN.Properties.MaxLength = 20
        Me.txtPN.Size = New System.Drawing.Size(181, 20)
        Me.txtPN.TabIndex = 6
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl1.Location = New System.Drawing.Point(14, 10)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(61, 14)
        Me.LabelControl1.TabIndex = 13
        Me.LabelControl1.Text = "No Faktur :"
        '
        'txtNamaGD_ke
        '
        Me.txtNamaGD_ke.Location = New System.Drawing.Point(171, 80)
        Me.txtNamaGD_ke.Name = "txtNamaGD_ke"
        Me.txtNamaGD_ke.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaGD_ke.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaGD_ke.Properties.Appearance.Options.UseFont = True
        Me.txtNamaGD_ke.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaGD_ke.Properties.MaxLength = 20
        Me.txtNamaGD_ke.Properties.ReadOnly = True
        Me.txtNamaGD_ke.Size = New System.Drawing.Size(343, 20)
        Me.txtNamaGD_ke.TabIndex = 53
        '
        'txtFaktur_s
        '
        Me.txtFaktur_s.EditValue = ""
        Me.txtFaktur_s.Location = New System.Drawing.Point(333, 8)
        Me.txtFaktur_s.Name = "txtFaktur_s"
        Me.txtFaktur_s.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFaktur_s.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtFaktur_s.Properties.Appearance.Options.UseFont = True
        Me.txtFaktur_s.Properties.Appearance.Options.UseForeColor = True
        Me.txtFaktur_s.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtFaktur_s.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFaktur_s.Properties.MaxLength = 5
        Me.txtFaktur_s.Size = New System.Drawing.Size(181, 20)
        Me.txtFaktur_s.TabIndex = 1
        '
        'txtGD_ke
        '
        Me.txtGD_ke.Location = New System.Drawing.Point(114, 80)
        Me.txtGD_ke.Name = "txtGD_ke"
        Me.txtGD_ke.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGD_ke.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtGD_ke.Properties.Appearance.Options.UseFont = True
        Me.txtGD_ke.Properties.Appearance.Options.UseForeColor = True
        Me.txtGD_ke.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtGD_ke.Properties.MaxLength = 2
        Me.txtGD_ke.Size = New System.Drawing.Size(51, 20)
        Me.txtGD_ke.TabIndex = 5
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl2.Location = New System.Drawing.Point(303, 11)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(17, 14)
        Me.LabelControl2.TabIndex = 17
        Me.LabelControl2.Text = "s/d"
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl8.Location = New System.Drawing.Point(14, 82)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(77, 14)
        Me.LabelControl8.TabIndex = 52
        Me.LabelControl8.Text = "Gudang (ke) :"
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl9.Location = New System.Drawing.Point(14, 178)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(28, 14)
        Me.LabelControl9.TabIndex = 27
        Me.LabelControl9.Text = "S/N :"
        '
        'txtNamaBarang
        '
        Me.txtNamaBarang.Location = New System.Drawing.Point(214, 152)
        Me.txtNamaBarang.Name = "txtNamaBarang"
        Me.txtNamaBarang.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaBarang.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaBarang.Properties.Appearance.Options.UseFont = True
        Me.txtNamaBarang.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaBarang.Properties.MaxLength = 20
        Me.txtNamaBarang.Properties.ReadOnly = True
        Me.txtNamaBarang.Size = New System.Drawing.Size(300, 20)
        Me.txtNamaBarang.TabIndex = 50
        '
        'txtToko
        '
        Me.txtToko.Location = New System.Drawing.Point(114, 200)
        Me.txtToko.Name = "txtToko"
        Me.txtToko.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtToko.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtToko.Properties.Appearance.Options.UseFont = True
        Me.txtToko.Properties.Appearance.Options.UseForeColor = True
        Me.txtToko.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtToko.Properties.MaxLength = 2
        Me.txtToko.Size = New System.Drawing.Size(51, 20)
        Me.txtToko.TabIndex = 11
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl4.Location = New System.Drawing.Point(14, 154)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(77, 14)
        Me.LabelControl4.TabIndex = 49
        Me.LabelControl4.Text = "Kode Barang :"
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl5.Location = New System.Drawing.Point(303, 35)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(17, 14)
        Me.LabelControl5.TabIndex = 21
        Me.LabelControl5.Text = "s/d"
        '
        'txtKodeBarang
        '
        Me.txtKodeBarang.EditValue = ""
        Me.txtKodeBarang.Location = New System.Drawing.Point(114, 152)
        Me.txtKodeBarang.Name = "txtKodeBarang"
        Me.txtKodeBarang.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKodeBarang.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtKodeBarang.Properties.Appearance.Options.UseFont = True
        Me.txtKodeBarang.Properties.Appearance.Options.UseForeColor = True
        Me.txtKodeBarang.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtKodeBarang.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtKodeBarang.Properties.MaxLength = 5
        Me.txtKodeBarang.Size = New System.Drawing.Size(94, 20)
        Me.txtKodeBarang.TabIndex = 9
        '
        'lblToko
        '
        Me.lblToko.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblToko.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblToko.Location = New System.Drawing.Point(14, 202)
        Me.lblToko.Name = "lblToko"
        Me.lblToko.Size = New System.Drawing.Size(36, 14)
        Me.lblToko.TabIndex = 30
        Me.lblToko.Text = "Toko :"
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl7.Location = New System.Drawing.Point(14, 130)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(69, 14)
        Me.LabelControl7.TabIndex = 47
        Me.LabelControl7.Text = "Klp. Barang :"
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl6.Location = New System.Drawing.Point(14, 32)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(51, 14)
        Me.LabelControl6.TabIndex = 19
        Me.LabelControl6.Text = "Tanggal :"
        '
        'txtKlpBarang
        '
        Me.txtKlpBarang.EditValue = ""
        Me.txtKlpBarang.Location = New System.Drawing.Point(114, 128)
        Me.txtKlpBarang.Name = "txtKlpBarang"
        Me.txtKlpBarang.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKlpBarang.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtKlpBarang.Properties.Appearance.Options.UseFont = True
        Me.txtKlpBarang.Properties.Appearance.Options.UseForeColor = True
        Me.txtKlpBarang.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtKlpBarang.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtKlpBarang.Properties.MaxLength = 5
        Me.txtKlpBarang.Size = New System.Drawing.Size(94, 20)
        Me.txtKlpBarang.TabIndex = 8
        '
        'txtNamaToko
        '
        Me.txtNamaToko.Location = New System.Drawing.Point(171, 200)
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
        'txtNamaGD_dr
        '
        Me.txtNamaGD_dr.Location = New System.Drawing.Point(171, 56)
        Me.txtNamaGD_dr.Name = "txtNamaGD_dr"
        Me.txtNamaGD_dr.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaGD_dr.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaGD_dr.Properties.Appearance.Options.UseFont = True
        Me.txtNamaGD_dr.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaGD_dr.Properties.MaxLength = 20
        Me.txtNamaGD_dr.Properties.ReadOnly = True
        Me.txtNamaGD_dr.Size = New System.Drawing.Size(343, 20)
        Me.txtNamaGD_dr.TabIndex = 44
        '
        'dtTgl_s
        '
        Me.dtTgl_s.EditValue = ""
        Me.dtTgl_s.Location = New System.Drawing.Point(333, 32)
        Me.dtTgl_s.Name = "dtTgl_s"
        Me.dtTgl_s.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtTgl_s.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.dtTgl_s.Properties.Appearance.Options.UseFont = True
        Me.dtTgl_s.Properties.Appearance.Options.UseForeColor = True
        Me.dtTgl_s.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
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
        Me.dtTgl_s.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtTgl_s.Size = New System.Drawing.Size(181, 20)
        Me.dtTgl_s.TabIndex = 3
        '
        'txtGD_dr
        '
        Me.txtGD_dr.Location = New System.Drawing.Point(114, 56)
        Me.txtGD_dr.Name = "txtGD_dr"
        Me.txtGD_dr.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGD_dr.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtGD_dr.Properties.Appearance.Options.UseFont = True
        Me.txtGD_dr.Properties.Appearance.Options.UseForeColor = True
        Me.txtGD_dr.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtGD_dr.Properties.MaxLength = 2
        Me.txtGD_dr.Size = New System.Drawing.Size(51, 20)
        Me.txtGD_dr.TabIndex = 4
        '
        'dtTgl_d
        '
        Me.dtTgl_d.EditValue = ""
        Me.dtTgl_d.Location = New System.Drawing.Point(114, 32)
        Me.dtTgl_d.Name = "dtTgl_d"
        Me.dtTgl_d.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtTgl_d.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.dtTgl_d.Properties.Appearance.Options.UseFont = True
        Me.dtTgl_d.Properties.Appearance.Options.UseForeColor = True
        Me.dtTgl_d.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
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
        Me.dtTgl_d.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtTgl_d.Size = New System.Drawing.Size(181, 20)
        Me.dtTgl_d.TabIndex = 2
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl3.Location = New System.Drawing.Point(14, 58)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(83, 14)
        Me.LabelControl3.TabIndex = 42
        Me.LabelControl3.Text = "Gudang (dari) :"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.SimpleButton2)
        Me.PanelControl1.Controls.Add(Me.SimpleButton1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl1.Location = New System.Drawing.Point(2, 437)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(873, 40)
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
        'frmLapTransferGudang
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(877, 479)
        Me.Controls.Add(Me.GroupControl1)
        Me.KeyPreview = True
        Me.Name = "frmLapTransferGudang"
        Me.Text = "Laporan Transfer Gudang"
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.PanelControl2.PerformLayout()
        CType(Me.txtPN_s.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaKel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFaktur_d.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboSN.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPN.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaGD_ke.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFaktur_s.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGD_ke.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaBarang.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtToko.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKodeBarang.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKlpBarang.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaToko.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaGD_dr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl_s.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl_s.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGD_dr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl_d.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl_d.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtPN_s As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtNamaKel As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtFaktur_d As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboSN As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtPN As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaGD_ke As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtFaktur_s As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtGD_ke As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaBarang As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtToko As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtKodeBarang As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents lblToko As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtKlpBarang As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtNamaToko As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtNamaGD_dr As DevExpress.XtraEditors.TextEdit
    Friend WithEvents dtTgl_s As DevExpress.XtraEditors.DateEdit
    Friend WithEvents txtGD_dr As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents dtTgl_d As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
End Class
