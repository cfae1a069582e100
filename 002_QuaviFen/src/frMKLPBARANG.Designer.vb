<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frMKLPBARANG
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
        Dim EditorButtonImageOptions13 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim EditorButtonImageOptions14 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.LookUpEdit1 = New DevExpress.XtraEditors.LookUpEdit()
        Me.TextEdit1 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.lblPersenDisc = New DevExpress.XtraEditors.LabelControl()
        Me.txtDisc = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl54 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl55 = New DevExpress.XtraEditors.LabelControl()
        Me.rbDisc = New DevExpress.XtraEditors.RadioGroup()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.txtTracking = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.txtInisial = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.txtKode = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaStn = New DevExpress.XtraEditors.TextEdit()
        Me.txtNama = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.txtStn = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtStdBeli = New DevExpress.XtraEditors.SpinEdit()
        Me.txtStdJual = New DevExpress.XtraEditors.SpinEdit()
        Me.txtMinJual = New DevExpress.XtraEditors.SpinEdit()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.cmdKeluar = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdTabel = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdCetak = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSimpan = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdHapus = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdUbah = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdTambah = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.LookUpEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.txtDisc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rbDisc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTracking.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInisial.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaStn.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNama.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtStn.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtStdBeli.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtStdJual.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMinJual.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.LookUpEdit1)
        Me.GroupControl1.Controls.Add(Me.TextEdit1)
        Me.GroupControl1.Controls.Add(Me.LabelControl12)
        Me.GroupControl1.Controls.Add(Me.LabelControl13)
        Me.GroupControl1.Controls.Add(Me.PanelControl1)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(964, 446)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Group Barang"
        '
        'LookUpEdit1
        '
        Me.LookUpEdit1.Location = New System.Drawing.Point(104, 236)
        Me.LookUpEdit1.Name = "LookUpEdit1"
        Me.LookUpEdit1.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        EditorButtonImageOptions13.ImageToTextIndent = 0
        EditorButtonImageOptions14.ImageToTextIndent = 0
        Me.LookUpEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete, "", -1, True, False, False, EditorButtonImageOptions13), New DevExpress.XtraEditors.Controls.EditorButton(EditorButtonImageOptions14, DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, Nothing)})
        Me.LookUpEdit1.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NAMA", 30, "Nama"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("KODE", "Kode")})
        Me.LookUpEdit1.Properties.HeaderClickMode = DevExpress.XtraEditors.Controls.HeaderClickMode.AutoSearch
        Me.LookUpEdit1.Properties.NullText = ""
        Me.LookUpEdit1.Size = New System.Drawing.Size(145, 20)
        Me.LookUpEdit1.TabIndex = 32
        Me.LookUpEdit1.Visible = False
        '
        'TextEdit1
        '
        Me.TextEdit1.Location = New System.Drawing.Point(252, 236)
        Me.TextEdit1.Name = "TextEdit1"
        Me.TextEdit1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextEdit1.Properties.Appearance.Options.UseFont = True
        Me.TextEdit1.Properties.MaxLength = 50
        Me.TextEdit1.Properties.ReadOnly = True
        Me.TextEdit1.Size = New System.Drawing.Size(113, 20)
        Me.TextEdit1.TabIndex = 31
        Me.TextEdit1.TabStop = False
        Me.TextEdit1.Visible = False
        '
        'LabelControl12
        '
        Me.LabelControl12.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl12.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl12.Appearance.Options.UseFont = True
        Me.LabelControl12.Appearance.Options.UseForeColor = True
        Me.LabelControl12.Location = New System.Drawing.Point(94, 238)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl12.TabIndex = 30
        Me.LabelControl12.Text = ":"
        Me.LabelControl12.Visible = False
        '
        'LabelControl13
        '
        Me.LabelControl13.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl13.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl13.Appearance.Options.UseFont = True
        Me.LabelControl13.Appearance.Options.UseForeColor = True
        Me.LabelControl13.Location = New System.Drawing.Point(20, 238)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(38, 14)
        Me.LabelControl13.TabIndex = 28
        Me.LabelControl13.Text = "Satuan"
        Me.LabelControl13.Visible = False
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.lblPersenDisc)
        Me.PanelControl1.Controls.Add(Me.txtDisc)
        Me.PanelControl1.Controls.Add(Me.LabelControl54)
        Me.PanelControl1.Controls.Add(Me.LabelControl55)
        Me.PanelControl1.Controls.Add(Me.rbDisc)
        Me.PanelControl1.Controls.Add(Me.LabelControl10)
        Me.PanelControl1.Controls.Add(Me.LabelControl9)
        Me.PanelControl1.Controls.Add(Me.LabelControl8)
        Me.PanelControl1.Controls.Add(Me.LabelControl7)
        Me.PanelControl1.Controls.Add(Me.LabelControl6)
        Me.PanelControl1.Controls.Add(Me.txtTracking)
        Me.PanelControl1.Controls.Add(Me.LabelControl16)
        Me.PanelControl1.Controls.Add(Me.LabelControl14)
        Me.PanelControl1.Controls.Add(Me.LabelControl11)
        Me.PanelControl1.Controls.Add(Me.txtInisial)
        Me.PanelControl1.Controls.Add(Me.LabelControl4)
        Me.PanelControl1.Controls.Add(Me.txtKode)
        Me.PanelControl1.Controls.Add(Me.LabelControl1)
        Me.PanelControl1.Controls.Add(Me.LabelControl5)
        Me.PanelControl1.Controls.Add(Me.LabelControl2)
        Me.PanelControl1.Controls.Add(Me.txtNamaStn)
        Me.PanelControl1.Controls.Add(Me.txtNama)
        Me.PanelControl1.Controls.Add(Me.LabelControl3)
        Me.PanelControl1.Controls.Add(Me.txtStn)
        Me.PanelControl1.Controls.Add(Me.txtStdBeli)
        Me.PanelControl1.Controls.Add(Me.txtStdJual)
        Me.PanelControl1.Controls.Add(Me.txtMinJual)
        Me.PanelControl1.Location = New System.Drawing.Point(8, 27)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(357, 152)
        Me.PanelControl1.TabIndex = 0
        '
        'lblPersenDisc
        '
        Me.lblPersenDisc.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPersenDisc.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblPersenDisc.Appearance.Options.UseFont = True
        Me.lblPersenDisc.Appearance.Options.UseForeColor = True
        Me.lblPersenDisc.Location = New System.Drawing.Point(329, 124)
        Me.lblPersenDisc.Name = "lblPersenDisc"
        Me.lblPersenDisc.Size = New System.Drawing.Size(12, 14)
        Me.lblPersenDisc.TabIndex = 104
        Me.lblPersenDisc.Text = "%"
        '
        'txtDisc
        '
        Me.txtDisc.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtDisc.Location = New System.Drawing.Point(244, 122)
        Me.txtDisc.Name = "txtDisc"
        Me.txtDisc.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDisc.Properties.Appearance.Options.UseFont = True
        Me.txtDisc.Properties.AutoHeight = False
        Me.txtDisc.Properties.DisplayFormat.FormatString = "n"
        Me.txtDisc.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtDisc.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtDisc.Properties.MaxLength = 20
        Me.txtDisc.Size = New System.Drawing.Size(81, 23)
        Me.txtDisc.TabIndex = 101
        '
        'LabelControl54
        '
        Me.LabelControl54.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl54.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl54.Appearance.Options.UseFont = True
        Me.LabelControl54.Appearance.Options.UseForeColor = True
        Me.LabelControl54.Location = New System.Drawing.Point(84, 124)
        Me.LabelControl54.Name = "LabelControl54"
        Me.LabelControl54.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl54.TabIndex = 103
        Me.LabelControl54.Text = ":"
        '
        'LabelControl55
        '
        Me.LabelControl55.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl55.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl55.Appearance.Options.UseFont = True
        Me.LabelControl55.Appearance.Options.UseForeColor = True
        Me.LabelControl55.Location = New System.Drawing.Point(12, 125)
        Me.LabelControl55.Name = "LabelControl55"
        Me.LabelControl55.Size = New System.Drawing.Size(49, 14)
        Me.LabelControl55.TabIndex = 102
        Me.LabelControl55.Text = "Disc. Jual"
        '
        'rbDisc
        '
        Me.rbDisc.Location = New System.Drawing.Point(96, 122)
        Me.rbDisc.Name = "rbDisc"
        Me.rbDisc.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbDisc.Properties.Appearance.Options.UseFont = True
        Me.rbDisc.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(0, Short), "Persen"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(1, Short), "Nilai")})
        Me.rbDisc.Size = New System.Drawing.Size(145, 23)
        Me.rbDisc.TabIndex = 100
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl10.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl10.Appearance.Options.UseFont = True
        Me.LabelControl10.Appearance.Options.UseForeColor = True
        Me.LabelControl10.Location = New System.Drawing.Point(86, 102)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl10.TabIndex = 27
        Me.LabelControl10.Text = ":"
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl9.Appearance.Options.UseFont = True
        Me.LabelControl9.Appearance.Options.UseForeColor = True
        Me.LabelControl9.Location = New System.Drawing.Point(86, 79)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl9.TabIndex = 26
        Me.LabelControl9.Text = ":"
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl8.Appearance.Options.UseFont = True
        Me.LabelControl8.Appearance.Options.UseForeColor = True
        Me.LabelControl8.Location = New System.Drawing.Point(86, 56)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl8.TabIndex = 25
        Me.LabelControl8.Text = ":"
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl7.Appearance.Options.UseFont = True
        Me.LabelControl7.Appearance.Options.UseForeColor = True
        Me.LabelControl7.Location = New System.Drawing.Point(86, 33)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl7.TabIndex = 24
        Me.LabelControl7.Text = ":"
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.Appearance.Options.UseForeColor = True
        Me.LabelControl6.Location = New System.Drawing.Point(86, 10)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl6.TabIndex = 23
        Me.LabelControl6.Text = ":"
        '
        'txtTracking
        '
        Me.txtTracking.EditValue = ""
        Me.txtTracking.Location = New System.Drawing.Point(96, 76)
        Me.txtTracking.Name = "txtTracking"
        Me.txtTracking.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTracking.Properties.Appearance.Options.UseFont = True
        Me.txtTracking.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.txtTracking.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1)
        Me.txtTracking.Properties.Items.AddRange(New Object() {"1. Dengan SN", "2. Tanpa SN", "3. Jasa", "4. Elektrik"})
        Me.txtTracking.Properties.MaxLength = 20
        Me.txtTracking.Size = New System.Drawing.Size(245, 20)
        Me.txtTracking.TabIndex = 3
        '
        'LabelControl16
        '
        Me.LabelControl16.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl16.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl16.Appearance.Options.UseFont = True
        Me.LabelControl16.Appearance.Options.UseForeColor = True
        Me.LabelControl16.Location = New System.Drawing.Point(12, 79)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(46, 14)
        Me.LabelControl16.TabIndex = 22
        Me.LabelControl16.Text = "Tracking"
        '
        'LabelControl14
        '
        Me.LabelControl14.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl14.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.LabelControl14.Appearance.Options.UseFont = True
        Me.LabelControl14.Appearance.Options.UseForeColor = True
        Me.LabelControl14.Location = New System.Drawing.Point(386, 71)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(74, 17)
        Me.LabelControl14.TabIndex = 14
        Me.LabelControl14.Text = "Min. Jual :"
        Me.LabelControl14.Visible = False
        '
        'LabelControl11
        '
        Me.LabelControl11.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl11.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.LabelControl11.Appearance.Options.UseFont = True
        Me.LabelControl11.Appearance.Options.UseForeColor = True
        Me.LabelControl11.Location = New System.Drawing.Point(386, 43)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(73, 17)
        Me.LabelControl11.TabIndex = 12
        Me.LabelControl11.Text = "Std. Jual :"
        Me.LabelControl11.Visible = False
        '
        'txtInisial
        '
        Me.txtInisial.EditValue = ""
        Me.txtInisial.Location = New System.Drawing.Point(96, 30)
        Me.txtInisial.Name = "txtInisial"
        Me.txtInisial.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInisial.Properties.Appearance.Options.UseFont = True
        Me.txtInisial.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtInisial.Properties.MaxLength = 20
        Me.txtInisial.Size = New System.Drawing.Size(145, 20)
        Me.txtInisial.TabIndex = 1
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Appearance.Options.UseForeColor = True
        Me.LabelControl4.Location = New System.Drawing.Point(12, 33)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(28, 14)
        Me.LabelControl4.TabIndex = 9
        Me.LabelControl4.Text = "Inisial"
        '
        'txtKode
        '
        Me.txtKode.EditValue = ""
        Me.txtKode.Location = New System.Drawing.Point(96, 7)
        Me.txtKode.Name = "txtKode"
        Me.txtKode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKode.Properties.Appearance.Options.UseFont = True
        Me.txtKode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtKode.Properties.MaxLength = 3
        Me.txtKode.Size = New System.Drawing.Size(44, 20)
        Me.txtKode.TabIndex = 0
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Appearance.Options.UseForeColor = True
        Me.LabelControl1.Location = New System.Drawing.Point(12, 10)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(28, 14)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Kode"
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Appearance.Options.UseForeColor = True
        Me.LabelControl5.Location = New System.Drawing.Point(386, 15)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(70, 17)
        Me.LabelControl5.TabIndex = 8
        Me.LabelControl5.Text = "Std. Beli :"
        Me.LabelControl5.Visible = False
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Appearance.Options.UseForeColor = True
        Me.LabelControl2.Location = New System.Drawing.Point(12, 56)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(30, 14)
        Me.LabelControl2.TabIndex = 2
        Me.LabelControl2.Text = "Nama"
        '
        'txtNamaStn
        '
        Me.txtNamaStn.Location = New System.Drawing.Point(172, 99)
        Me.txtNamaStn.Name = "txtNamaStn"
        Me.txtNamaStn.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaStn.Properties.Appearance.Options.UseFont = True
        Me.txtNamaStn.Properties.MaxLength = 50
        Me.txtNamaStn.Properties.ReadOnly = True
        Me.txtNamaStn.Size = New System.Drawing.Size(169, 20)
        Me.txtNamaStn.TabIndex = 3
        Me.txtNamaStn.TabStop = False
        '
        'txtNama
        '
        Me.txtNama.Location = New System.Drawing.Point(96, 53)
        Me.txtNama.Name = "txtNama"
        Me.txtNama.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNama.Properties.Appearance.Options.UseFont = True
        Me.txtNama.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNama.Properties.MaxLength = 30
        Me.txtNama.Size = New System.Drawing.Size(245, 20)
        Me.txtNama.TabIndex = 2
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Appearance.Options.UseForeColor = True
        Me.LabelControl3.Location = New System.Drawing.Point(12, 102)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(38, 14)
        Me.LabelControl3.TabIndex = 4
        Me.LabelControl3.Text = "Satuan"
        '
        'txtStn
        '
        Me.txtStn.Location = New System.Drawing.Point(96, 99)
        Me.txtStn.Name = "txtStn"
        Me.txtStn.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStn.Properties.Appearance.Options.UseFont = True
        Me.txtStn.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtStn.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtStn.Properties.MaxLength = 3
        Me.txtStn.Size = New System.Drawing.Size(73, 20)
        Me.txtStn.TabIndex = 4
        '
        'txtStdBeli
        '
        Me.txtStdBeli.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtStdBeli.Location = New System.Drawing.Point(475, 12)
        Me.txtStdBeli.Name = "txtStdBeli"
        Me.txtStdBeli.Properties.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStdBeli.Properties.Appearance.Options.UseFont = True
        Me.txtStdBeli.Properties.DisplayFormat.FormatString = "n"
        Me.txtStdBeli.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtStdBeli.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtStdBeli.Properties.MaxLength = 20
        Me.txtStdBeli.Size = New System.Drawing.Size(145, 24)
        Me.txtStdBeli.TabIndex = 4
        Me.txtStdBeli.Visible = False
        '
        'txtStdJual
        '
        Me.txtStdJual.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtStdJual.Location = New System.Drawing.Point(475, 40)
        Me.txtStdJual.Name = "txtStdJual"
        Me.txtStdJual.Properties.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStdJual.Properties.Appearance.Options.UseFont = True
        Me.txtStdJual.Properties.DisplayFormat.FormatString = "n"
        Me.txtStdJual.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtStdJual.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtStdJual.Properties.MaxLength = 20
        Me.txtStdJual.Size = New System.Drawing.Size(145, 24)
        Me.txtStdJual.TabIndex = 5
        Me.txtStdJual.Visible = False
        '
        'txtMinJual
        '
        Me.txtMinJual.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtMinJual.Location = New System.Drawing.Point(475, 68)
        Me.txtMinJual.Name = "txtMinJual"
        Me.txtMinJual.Properties.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMinJual.Properties.Appearance.Options.UseFont = True
        Me.txtMinJual.Properties.DisplayFormat.FormatString = "n"
        Me.txtMinJual.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtMinJual.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtMinJual.Properties.MaxLength = 20
        Me.txtMinJual.Size = New System.Drawing.Size(145, 24)
        Me.txtMinJual.TabIndex = 6
        Me.txtMinJual.Visible = False
        '
        'PanelControl2
        '
        Me.PanelControl2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl2.Controls.Add(Me.cmdKeluar)
        Me.PanelControl2.Controls.Add(Me.cmdTabel)
        Me.PanelControl2.Controls.Add(Me.cmdCetak)
        Me.PanelControl2.Controls.Add(Me.cmdSimpan)
        Me.PanelControl2.Controls.Add(Me.cmdHapus)
        Me.PanelControl2.Controls.Add(Me.cmdUbah)
        Me.PanelControl2.Controls.Add(Me.cmdTambah)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl2.Location = New System.Drawing.Point(0, 446)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(964, 50)
        Me.PanelControl2.TabIndex = 3
        '
        'cmdKeluar
        '
        Me.cmdKeluar.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdKeluar.Appearance.Options.UseFont = True
        Me.cmdKeluar.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.cmdKeluar.Location = New System.Drawing.Point(678, 5)
        Me.cmdKeluar.Name = "cmdKeluar"
        Me.cmdKeluar.Size = New System.Drawing.Size(110, 40)
        Me.cmdKeluar.TabIndex = 8
        Me.cmdKeluar.Text = "&Keluar-Esc"
        '
        'cmdTabel
        '
        Me.cmdTabel.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTabel.Appearance.Options.UseFont = True
        Me.cmdTabel.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.cmdTabel.Location = New System.Drawing.Point(342, 5)
        Me.cmdTabel.Name = "cmdTabel"
        Me.cmdTabel.Size = New System.Drawing.Size(110, 40)
        Me.cmdTabel.TabIndex = 4
        Me.cmdTabel.Text = "&Tabel-F7"
        '
        'cmdCetak
        '
        Me.cmdCetak.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCetak.Appearance.Options.UseFont = True
        Me.cmdCetak.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.cmdCetak.Location = New System.Drawing.Point(454, 5)
        Me.cmdCetak.Name = "cmdCetak"
        Me.cmdCetak.Size = New System.Drawing.Size(110, 40)
        Me.cmdCetak.TabIndex = 5
        Me.cmdCetak.Text = "&Cetak-F8"
        '
        'cmdSimpan
        '
        Me.cmdSimpan.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSimpan.Appearance.Options.UseFont = True
        Me.cmdSimpan.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.cmdSimpan.Location = New System.Drawing.Point(566, 5)
        Me.cmdSimpan.Name = "cmdSimpan"
        Me.cmdSimpan.Size = New System.Drawing.Size(110, 40)
        Me.cmdSimpan.TabIndex = 7
        Me.cmdSimpan.Text = "&Simpan-F12"
        '
        'cmdHapus
        '
        Me.cmdHapus.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHapus.Appearance.Options.UseFont = True
        Me.cmdHapus.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.cmdHapus.Location = New System.Drawing.Point(230, 5)
        Me.cmdHapus.Name = "cmdHapus"
        Me.cmdHapus.Size = New System.Drawing.Size(110, 40)
        Me.cmdHapus.TabIndex = 3
        Me.cmdHapus.Text = "&Hapus-F6"
        '
        'cmdUbah
        '
        Me.cmdUbah.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUbah.Appearance.Options.UseFont = True
        Me.cmdUbah.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.cmdUbah.Location = New System.Drawing.Point(118, 5)
        Me.cmdUbah.Name = "cmdUbah"
        Me.cmdUbah.Size = New System.Drawing.Size(110, 40)
        Me.cmdUbah.TabIndex = 2
        Me.cmdUbah.Text = "&Ubah-F5"
        '
        'cmdTambah
        '
        Me.cmdTambah.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTambah.Appearance.Options.UseFont = True
        Me.cmdTambah.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.cmdTambah.Location = New System.Drawing.Point(6, 5)
        Me.cmdTambah.Name = "cmdTambah"
        Me.cmdTambah.Size = New System.Drawing.Size(110, 40)
        Me.cmdTambah.TabIndex = 1
        Me.cmdTambah.Text = "&Tambah-F4"
        '
        'frMKLPBARANG
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(964, 496)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.PanelControl2)
        Me.KeyPreview = True
        Me.Name = "frMKLPBARANG"
        Me.Text = "Group Barang"
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.LookUpEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.txtDisc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rbDisc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTracking.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInisial.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaStn.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNama.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtStn.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtStdBeli.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtStdJual.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMinJual.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents txtTracking As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtInisial As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaStn As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtNama As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtStn As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtStdBeli As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtStdJual As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtMinJual As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cmdKeluar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdTabel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdCetak As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSimpan As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdHapus As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdUbah As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdTambah As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblPersenDisc As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtDisc As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl54 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl55 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents rbDisc As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents LookUpEdit1 As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents TextEdit1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Public WithEvents txtKode As DevExpress.XtraEditors.TextEdit
End Class
