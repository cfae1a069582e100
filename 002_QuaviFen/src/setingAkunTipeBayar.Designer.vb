<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class setingAkunTipeBayar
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(setingAkunTipeBayar))
        Me.SimpleButton3 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl28 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaAccount5 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl29 = New DevExpress.XtraEditors.LabelControl()
        Me.txtAccount5 = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaAccount4 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl27 = New DevExpress.XtraEditors.LabelControl()
        Me.txtAccount4 = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaAccount3 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.txtAccount3 = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaAccount2 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.txtAccount2 = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaAccount1 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.txtAccount1 = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNama = New DevExpress.XtraEditors.TextEdit()
        Me.txtKode = New DevExpress.XtraEditors.TextEdit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.txtNamaAccount5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAccount5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaAccount4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAccount4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaAccount3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAccount3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaAccount2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAccount2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaAccount1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAccount1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNama.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SimpleButton3
        '
        Me.SimpleButton3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleButton3.Appearance.Options.UseFont = True
        Me.SimpleButton3.ImageOptions.Image = CType(resources.GetObject("SimpleButton3.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton3.Location = New System.Drawing.Point(12, 212)
        Me.SimpleButton3.Name = "SimpleButton3"
        Me.SimpleButton3.Size = New System.Drawing.Size(140, 40)
        Me.SimpleButton3.TabIndex = 24
        Me.SimpleButton3.Text = "Set Default Akun"
        '
        'SimpleButton2
        '
        Me.SimpleButton2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleButton2.Appearance.Options.UseFont = True
        Me.SimpleButton2.ImageOptions.Image = CType(resources.GetObject("SimpleButton2.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton2.Location = New System.Drawing.Point(423, 212)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(109, 40)
        Me.SimpleButton2.TabIndex = 23
        Me.SimpleButton2.Text = "&Keluar"
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleButton1.Appearance.Options.UseFont = True
        Me.SimpleButton1.ImageOptions.Image = CType(resources.GetObject("SimpleButton1.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton1.Location = New System.Drawing.Point(312, 212)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(109, 40)
        Me.SimpleButton1.TabIndex = 22
        Me.SimpleButton1.Text = "&Simpan"
        '
        'GroupControl2
        '
        Me.GroupControl2.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl2.AppearanceCaption.Options.UseFont = True
        Me.GroupControl2.Controls.Add(Me.LabelControl28)
        Me.GroupControl2.Controls.Add(Me.txtNamaAccount5)
        Me.GroupControl2.Controls.Add(Me.LabelControl29)
        Me.GroupControl2.Controls.Add(Me.txtAccount5)
        Me.GroupControl2.Controls.Add(Me.LabelControl13)
        Me.GroupControl2.Controls.Add(Me.txtNamaAccount4)
        Me.GroupControl2.Controls.Add(Me.LabelControl27)
        Me.GroupControl2.Controls.Add(Me.txtAccount4)
        Me.GroupControl2.Controls.Add(Me.LabelControl10)
        Me.GroupControl2.Controls.Add(Me.txtNamaAccount3)
        Me.GroupControl2.Controls.Add(Me.LabelControl12)
        Me.GroupControl2.Controls.Add(Me.txtAccount3)
        Me.GroupControl2.Controls.Add(Me.LabelControl8)
        Me.GroupControl2.Controls.Add(Me.txtNamaAccount2)
        Me.GroupControl2.Controls.Add(Me.LabelControl9)
        Me.GroupControl2.Controls.Add(Me.txtAccount2)
        Me.GroupControl2.Controls.Add(Me.LabelControl7)
        Me.GroupControl2.Controls.Add(Me.txtNamaAccount1)
        Me.GroupControl2.Controls.Add(Me.LabelControl6)
        Me.GroupControl2.Controls.Add(Me.txtAccount1)
        Me.GroupControl2.Controls.Add(Me.LabelControl3)
        Me.GroupControl2.Controls.Add(Me.LabelControl4)
        Me.GroupControl2.Controls.Add(Me.LabelControl1)
        Me.GroupControl2.Controls.Add(Me.LabelControl2)
        Me.GroupControl2.Controls.Add(Me.txtNama)
        Me.GroupControl2.Controls.Add(Me.txtKode)
        Me.GroupControl2.Location = New System.Drawing.Point(12, 10)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(520, 196)
        Me.GroupControl2.TabIndex = 21
        Me.GroupControl2.Text = "Setting Account Jurnal :"
        '
        'LabelControl28
        '
        Me.LabelControl28.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl28.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl28.Appearance.Options.UseFont = True
        Me.LabelControl28.Appearance.Options.UseForeColor = True
        Me.LabelControl28.Location = New System.Drawing.Point(143, 169)
        Me.LabelControl28.Name = "LabelControl28"
        Me.LabelControl28.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl28.TabIndex = 63
        Me.LabelControl28.Text = ":"
        '
        'txtNamaAccount5
        '
        Me.txtNamaAccount5.Location = New System.Drawing.Point(261, 166)
        Me.txtNamaAccount5.Name = "txtNamaAccount5"
        Me.txtNamaAccount5.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaAccount5.Properties.Appearance.Options.UseFont = True
        Me.txtNamaAccount5.Properties.MaxLength = 20
        Me.txtNamaAccount5.Properties.ReadOnly = True
        Me.txtNamaAccount5.Size = New System.Drawing.Size(248, 20)
        Me.txtNamaAccount5.TabIndex = 62
        Me.txtNamaAccount5.TabStop = False
        '
        'LabelControl29
        '
        Me.LabelControl29.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl29.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl29.Appearance.Options.UseFont = True
        Me.LabelControl29.Appearance.Options.UseForeColor = True
        Me.LabelControl29.Location = New System.Drawing.Point(36, 169)
        Me.LabelControl29.Name = "LabelControl29"
        Me.LabelControl29.Size = New System.Drawing.Size(75, 14)
        Me.LabelControl29.TabIndex = 61
        Me.LabelControl29.Text = "Sub AC. Biaya"
        '
        'txtAccount5
        '
        Me.txtAccount5.EditValue = ""
        Me.txtAccount5.Location = New System.Drawing.Point(154, 166)
        Me.txtAccount5.Name = "txtAccount5"
        Me.txtAccount5.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAccount5.Properties.Appearance.Options.UseFont = True
        Me.txtAccount5.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtAccount5.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAccount5.Properties.MaxLength = 20
        Me.txtAccount5.Size = New System.Drawing.Size(103, 20)
        Me.txtAccount5.TabIndex = 48
        '
        'LabelControl13
        '
        Me.LabelControl13.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl13.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl13.Appearance.Options.UseFont = True
        Me.LabelControl13.Appearance.Options.UseForeColor = True
        Me.LabelControl13.Location = New System.Drawing.Point(143, 146)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl13.TabIndex = 60
        Me.LabelControl13.Text = ":"
        '
        'txtNamaAccount4
        '
        Me.txtNamaAccount4.Location = New System.Drawing.Point(261, 143)
        Me.txtNamaAccount4.Name = "txtNamaAccount4"
        Me.txtNamaAccount4.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaAccount4.Properties.Appearance.Options.UseFont = True
        Me.txtNamaAccount4.Properties.MaxLength = 20
        Me.txtNamaAccount4.Properties.ReadOnly = True
        Me.txtNamaAccount4.Size = New System.Drawing.Size(248, 20)
        Me.txtNamaAccount4.TabIndex = 59
        Me.txtNamaAccount4.TabStop = False
        '
        'LabelControl27
        '
        Me.LabelControl27.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl27.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl27.Appearance.Options.UseFont = True
        Me.LabelControl27.Appearance.Options.UseForeColor = True
        Me.LabelControl27.Location = New System.Drawing.Point(13, 146)
        Me.LabelControl27.Name = "LabelControl27"
        Me.LabelControl27.Size = New System.Drawing.Size(68, 14)
        Me.LabelControl27.TabIndex = 58
        Me.LabelControl27.Text = "AC. Biaya [-]"
        '
        'txtAccount4
        '
        Me.txtAccount4.EditValue = ""
        Me.txtAccount4.Location = New System.Drawing.Point(154, 143)
        Me.txtAccount4.Name = "txtAccount4"
        Me.txtAccount4.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAccount4.Properties.Appearance.Options.UseFont = True
        Me.txtAccount4.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtAccount4.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAccount4.Properties.MaxLength = 20
        Me.txtAccount4.Size = New System.Drawing.Size(103, 20)
        Me.txtAccount4.TabIndex = 47
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl10.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl10.Appearance.Options.UseFont = True
        Me.LabelControl10.Appearance.Options.UseForeColor = True
        Me.LabelControl10.Location = New System.Drawing.Point(143, 123)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl10.TabIndex = 57
        Me.LabelControl10.Text = ":"
        '
        'txtNamaAccount3
        '
        Me.txtNamaAccount3.Location = New System.Drawing.Point(261, 120)
        Me.txtNamaAccount3.Name = "txtNamaAccount3"
        Me.txtNamaAccount3.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaAccount3.Properties.Appearance.Options.UseFont = True
        Me.txtNamaAccount3.Properties.MaxLength = 20
        Me.txtNamaAccount3.Properties.ReadOnly = True
        Me.txtNamaAccount3.Size = New System.Drawing.Size(248, 20)
        Me.txtNamaAccount3.TabIndex = 56
        Me.txtNamaAccount3.TabStop = False
        '
        'LabelControl12
        '
        Me.LabelControl12.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl12.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl12.Appearance.Options.UseFont = True
        Me.LabelControl12.Appearance.Options.UseForeColor = True
        Me.LabelControl12.Location = New System.Drawing.Point(13, 123)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(72, 14)
        Me.LabelControl12.TabIndex = 55
        Me.LabelControl12.Text = "AC. Biaya [+]"
        '
        'txtAccount3
        '
        Me.txtAccount3.EditValue = ""
        Me.txtAccount3.Location = New System.Drawing.Point(154, 120)
        Me.txtAccount3.Name = "txtAccount3"
        Me.txtAccount3.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAccount3.Properties.Appearance.Options.UseFont = True
        Me.txtAccount3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtAccount3.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAccount3.Properties.MaxLength = 20
        Me.txtAccount3.Size = New System.Drawing.Size(103, 20)
        Me.txtAccount3.TabIndex = 46
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl8.Appearance.Options.UseFont = True
        Me.LabelControl8.Appearance.Options.UseForeColor = True
        Me.LabelControl8.Location = New System.Drawing.Point(143, 100)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl8.TabIndex = 54
        Me.LabelControl8.Text = ":"
        '
        'txtNamaAccount2
        '
        Me.txtNamaAccount2.Location = New System.Drawing.Point(261, 97)
        Me.txtNamaAccount2.Name = "txtNamaAccount2"
        Me.txtNamaAccount2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaAccount2.Properties.Appearance.Options.UseFont = True
        Me.txtNamaAccount2.Properties.MaxLength = 20
        Me.txtNamaAccount2.Properties.ReadOnly = True
        Me.txtNamaAccount2.Size = New System.Drawing.Size(248, 20)
        Me.txtNamaAccount2.TabIndex = 53
        Me.txtNamaAccount2.TabStop = False
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl9.Appearance.Options.UseFont = True
        Me.LabelControl9.Appearance.Options.UseForeColor = True
        Me.LabelControl9.Location = New System.Drawing.Point(36, 100)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(98, 14)
        Me.LabelControl9.TabIndex = 52
        Me.LabelControl9.Text = "Sub AC. Kas/Bank"
        '
        'txtAccount2
        '
        Me.txtAccount2.EditValue = ""
        Me.txtAccount2.Location = New System.Drawing.Point(154, 97)
        Me.txtAccount2.Name = "txtAccount2"
        Me.txtAccount2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAccount2.Properties.Appearance.Options.UseFont = True
        Me.txtAccount2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtAccount2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAccount2.Properties.MaxLength = 20
        Me.txtAccount2.Size = New System.Drawing.Size(103, 20)
        Me.txtAccount2.TabIndex = 45
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl7.Appearance.Options.UseFont = True
        Me.LabelControl7.Appearance.Options.UseForeColor = True
        Me.LabelControl7.Location = New System.Drawing.Point(143, 77)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl7.TabIndex = 51
        Me.LabelControl7.Text = ":"
        '
        'txtNamaAccount1
        '
        Me.txtNamaAccount1.Location = New System.Drawing.Point(261, 74)
        Me.txtNamaAccount1.Name = "txtNamaAccount1"
        Me.txtNamaAccount1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaAccount1.Properties.Appearance.Options.UseFont = True
        Me.txtNamaAccount1.Properties.MaxLength = 20
        Me.txtNamaAccount1.Properties.ReadOnly = True
        Me.txtNamaAccount1.Size = New System.Drawing.Size(248, 20)
        Me.txtNamaAccount1.TabIndex = 50
        Me.txtNamaAccount1.TabStop = False
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.Appearance.Options.UseForeColor = True
        Me.LabelControl6.Location = New System.Drawing.Point(13, 77)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(73, 14)
        Me.LabelControl6.TabIndex = 49
        Me.LabelControl6.Text = "AC. Kas/Bank"
        '
        'txtAccount1
        '
        Me.txtAccount1.EditValue = ""
        Me.txtAccount1.Location = New System.Drawing.Point(154, 74)
        Me.txtAccount1.Name = "txtAccount1"
        Me.txtAccount1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAccount1.Properties.Appearance.Options.UseFont = True
        Me.txtAccount1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtAccount1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAccount1.Properties.MaxLength = 20
        Me.txtAccount1.Size = New System.Drawing.Size(103, 20)
        Me.txtAccount1.TabIndex = 44
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Appearance.Options.UseForeColor = True
        Me.LabelControl3.Location = New System.Drawing.Point(143, 54)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl3.TabIndex = 37
        Me.LabelControl3.Text = ":"
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Appearance.Options.UseForeColor = True
        Me.LabelControl4.Location = New System.Drawing.Point(13, 54)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(30, 14)
        Me.LabelControl4.TabIndex = 36
        Me.LabelControl4.Text = "Nama"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Appearance.Options.UseForeColor = True
        Me.LabelControl1.Location = New System.Drawing.Point(143, 31)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl1.TabIndex = 35
        Me.LabelControl1.Text = ":"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Appearance.Options.UseForeColor = True
        Me.LabelControl2.Location = New System.Drawing.Point(13, 31)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(28, 14)
        Me.LabelControl2.TabIndex = 34
        Me.LabelControl2.Text = "Kode"
        '
        'txtNama
        '
        Me.txtNama.Location = New System.Drawing.Point(154, 51)
        Me.txtNama.Name = "txtNama"
        Me.txtNama.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNama.Properties.Appearance.Options.UseFont = True
        Me.txtNama.Properties.MaxLength = 20
        Me.txtNama.Properties.ReadOnly = True
        Me.txtNama.Size = New System.Drawing.Size(355, 20)
        Me.txtNama.TabIndex = 33
        Me.txtNama.TabStop = False
        '
        'txtKode
        '
        Me.txtKode.Location = New System.Drawing.Point(154, 28)
        Me.txtKode.Name = "txtKode"
        Me.txtKode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKode.Properties.Appearance.Options.UseFont = True
        Me.txtKode.Properties.MaxLength = 20
        Me.txtKode.Properties.ReadOnly = True
        Me.txtKode.Size = New System.Drawing.Size(103, 20)
        Me.txtKode.TabIndex = 32
        Me.txtKode.TabStop = False
        '
        'setingAkunTipeBayar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(544, 262)
        Me.ControlBox = False
        Me.Controls.Add(Me.SimpleButton3)
        Me.Controls.Add(Me.SimpleButton2)
        Me.Controls.Add(Me.SimpleButton1)
        Me.Controls.Add(Me.GroupControl2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "setingAkunTipeBayar"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TIPE PEMBAYARAN"
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        CType(Me.txtNamaAccount5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAccount5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaAccount4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAccount4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaAccount3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAccount3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaAccount2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAccount2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaAccount1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAccount1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNama.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SimpleButton3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl28 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaAccount5 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl29 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtAccount5 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaAccount4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl27 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtAccount4 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaAccount3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtAccount3 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaAccount2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtAccount2 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaAccount1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtAccount1 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNama As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtKode As DevExpress.XtraEditors.TextEdit
End Class
