<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmDaftarImeiBeliJual
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDaftarImeiBeliJual))
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton3 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.txtNamaKel = New DevExpress.XtraEditors.TextEdit()
        Me.txtNamaSupp_s = New DevExpress.XtraEditors.TextEdit()
        Me.txtNamaSupp_d = New DevExpress.XtraEditors.TextEdit()
        Me.txtSupp_d = New DevExpress.XtraEditors.ButtonEdit()
        Me.dtTgl_d = New DevExpress.XtraEditors.DateEdit()
        Me.txtPN_s = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtFaktur_d = New DevExpress.XtraEditors.ButtonEdit()
        Me.dtTgl_s = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.txtSupp_s = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.txtFaktur_s = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.txtPN_d = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaBarang = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.txtKodeBarang = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.txtKlpBarang = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaGD = New DevExpress.XtraEditors.TextEdit()
        Me.txtGD = New DevExpress.XtraEditors.ButtonEdit()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.NO_FAKTUR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repCetak = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.txtNamaKel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaSupp_s.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaSupp_d.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSupp_d.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl_d.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl_d.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPN_s.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFaktur_d.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl_s.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl_s.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSupp_s.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFaktur_s.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPN_d.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaBarang.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKodeBarang.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKlpBarang.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaGD.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGD.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repCetak, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl2
        '
        Me.PanelControl2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelControl2.Controls.Add(Me.SimpleButton3)
        Me.PanelControl2.Controls.Add(Me.SimpleButton1)
        Me.PanelControl2.Controls.Add(Me.txtNamaKel)
        Me.PanelControl2.Controls.Add(Me.txtNamaSupp_s)
        Me.PanelControl2.Controls.Add(Me.txtNamaSupp_d)
        Me.PanelControl2.Controls.Add(Me.txtSupp_d)
        Me.PanelControl2.Controls.Add(Me.dtTgl_d)
        Me.PanelControl2.Controls.Add(Me.txtPN_s)
        Me.PanelControl2.Controls.Add(Me.txtFaktur_d)
        Me.PanelControl2.Controls.Add(Me.dtTgl_s)
        Me.PanelControl2.Controls.Add(Me.LabelControl4)
        Me.PanelControl2.Controls.Add(Me.LabelControl11)
        Me.PanelControl2.Controls.Add(Me.LabelControl1)
        Me.PanelControl2.Controls.Add(Me.LabelControl6)
        Me.PanelControl2.Controls.Add(Me.txtSupp_s)
        Me.PanelControl2.Controls.Add(Me.LabelControl5)
        Me.PanelControl2.Controls.Add(Me.txtFaktur_s)
        Me.PanelControl2.Controls.Add(Me.LabelControl12)
        Me.PanelControl2.Controls.Add(Me.LabelControl3)
        Me.PanelControl2.Controls.Add(Me.txtPN_d)
        Me.PanelControl2.Controls.Add(Me.LabelControl2)
        Me.PanelControl2.Controls.Add(Me.txtNamaBarang)
        Me.PanelControl2.Controls.Add(Me.LabelControl15)
        Me.PanelControl2.Controls.Add(Me.txtKodeBarang)
        Me.PanelControl2.Controls.Add(Me.LabelControl16)
        Me.PanelControl2.Controls.Add(Me.txtKlpBarang)
        Me.PanelControl2.Controls.Add(Me.LabelControl13)
        Me.PanelControl2.Controls.Add(Me.txtNamaGD)
        Me.PanelControl2.Controls.Add(Me.txtGD)
        Me.PanelControl2.Location = New System.Drawing.Point(12, 11)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(1341, 236)
        Me.PanelControl2.TabIndex = 110
        '
        'SimpleButton3
        '
        Me.SimpleButton3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleButton3.Appearance.Options.UseFont = True
        Me.SimpleButton3.ImageOptions.Image = CType(resources.GetObject("SimpleButton3.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton3.Location = New System.Drawing.Point(271, 192)
        Me.SimpleButton3.Name = "SimpleButton3"
        Me.SimpleButton3.Size = New System.Drawing.Size(135, 40)
        Me.SimpleButton3.TabIndex = 7
        Me.SimpleButton3.Text = "Export to Excel"
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleButton1.Appearance.Options.UseFont = True
        Me.SimpleButton1.ImageOptions.Image = CType(resources.GetObject("SimpleButton1.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton1.Location = New System.Drawing.Point(408, 192)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(106, 40)
        Me.SimpleButton1.TabIndex = 114
        Me.SimpleButton1.Text = "Proses"
        '
        'txtNamaKel
        '
        Me.txtNamaKel.Location = New System.Drawing.Point(211, 100)
        Me.txtNamaKel.Name = "txtNamaKel"
        Me.txtNamaKel.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaKel.Properties.Appearance.Options.UseFont = True
        Me.txtNamaKel.Properties.ReadOnly = True
        Me.txtNamaKel.Size = New System.Drawing.Size(303, 20)
        Me.txtNamaKel.TabIndex = 113
        '
        'txtNamaSupp_s
        '
        Me.txtNamaSupp_s.Location = New System.Drawing.Point(211, 31)
        Me.txtNamaSupp_s.Name = "txtNamaSupp_s"
        Me.txtNamaSupp_s.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaSupp_s.Properties.Appearance.Options.UseFont = True
        Me.txtNamaSupp_s.Properties.ReadOnly = True
        Me.txtNamaSupp_s.Size = New System.Drawing.Size(303, 20)
        Me.txtNamaSupp_s.TabIndex = 112
        '
        'txtNamaSupp_d
        '
        Me.txtNamaSupp_d.Location = New System.Drawing.Point(211, 8)
        Me.txtNamaSupp_d.Name = "txtNamaSupp_d"
        Me.txtNamaSupp_d.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaSupp_d.Properties.Appearance.Options.UseFont = True
        Me.txtNamaSupp_d.Properties.ReadOnly = True
        Me.txtNamaSupp_d.Size = New System.Drawing.Size(303, 20)
        Me.txtNamaSupp_d.TabIndex = 111
        '
        'txtSupp_d
        '
        Me.txtSupp_d.EditValue = ""
        Me.txtSupp_d.Location = New System.Drawing.Point(114, 8)
        Me.txtSupp_d.Name = "txtSupp_d"
        Me.txtSupp_d.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSupp_d.Properties.Appearance.Options.UseFont = True
        Me.txtSupp_d.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtSupp_d.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSupp_d.Properties.MaxLength = 5
        Me.txtSupp_d.Size = New System.Drawing.Size(94, 20)
        Me.txtSupp_d.TabIndex = 0
        '
        'dtTgl_d
        '
        Me.dtTgl_d.EditValue = ""
        Me.dtTgl_d.Location = New System.Drawing.Point(114, 77)
        Me.dtTgl_d.Name = "dtTgl_d"
        Me.dtTgl_d.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtTgl_d.Properties.Appearance.Options.UseFont = True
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
        Me.dtTgl_d.TabIndex = 0
        '
        'txtPN_s
        '
        Me.txtPN_s.EditValue = ""
        Me.txtPN_s.Location = New System.Drawing.Point(333, 146)
        Me.txtPN_s.Name = "txtPN_s"
        Me.txtPN_s.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPN_s.Properties.Appearance.Options.UseFont = True
        Me.txtPN_s.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtPN_s.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPN_s.Properties.MaxLength = 20
        Me.txtPN_s.Size = New System.Drawing.Size(181, 20)
        Me.txtPN_s.TabIndex = 102
        '
        'txtFaktur_d
        '
        Me.txtFaktur_d.EditValue = ""
        Me.txtFaktur_d.Location = New System.Drawing.Point(114, 54)
        Me.txtFaktur_d.Name = "txtFaktur_d"
        Me.txtFaktur_d.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFaktur_d.Properties.Appearance.Options.UseFont = True
        Me.txtFaktur_d.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtFaktur_d.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFaktur_d.Properties.MaxLength = 20
        Me.txtFaktur_d.Size = New System.Drawing.Size(181, 20)
        Me.txtFaktur_d.TabIndex = 2
        '
        'dtTgl_s
        '
        Me.dtTgl_s.EditValue = ""
        Me.dtTgl_s.Location = New System.Drawing.Point(333, 77)
        Me.dtTgl_s.Name = "dtTgl_s"
        Me.dtTgl_s.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtTgl_s.Properties.Appearance.Options.UseFont = True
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
        Me.dtTgl_s.TabIndex = 1
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Appearance.Options.UseForeColor = True
        Me.LabelControl4.Location = New System.Drawing.Point(12, 10)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(51, 14)
        Me.LabelControl4.TabIndex = 11
        Me.LabelControl4.Text = "Supplier :"
        '
        'LabelControl11
        '
        Me.LabelControl11.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl11.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl11.Appearance.Options.UseFont = True
        Me.LabelControl11.Appearance.Options.UseForeColor = True
        Me.LabelControl11.Location = New System.Drawing.Point(306, 150)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(17, 14)
        Me.LabelControl11.TabIndex = 107
        Me.LabelControl11.Text = "s/d"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Appearance.Options.UseForeColor = True
        Me.LabelControl1.Location = New System.Drawing.Point(12, 56)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(61, 14)
        Me.LabelControl1.TabIndex = 13
        Me.LabelControl1.Text = "No Faktur :"
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.Appearance.Options.UseForeColor = True
        Me.LabelControl6.Location = New System.Drawing.Point(12, 79)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(51, 14)
        Me.LabelControl6.TabIndex = 19
        Me.LabelControl6.Text = "Tanggal :"
        '
        'txtSupp_s
        '
        Me.txtSupp_s.EditValue = ""
        Me.txtSupp_s.Location = New System.Drawing.Point(114, 31)
        Me.txtSupp_s.Name = "txtSupp_s"
        Me.txtSupp_s.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSupp_s.Properties.Appearance.Options.UseFont = True
        Me.txtSupp_s.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtSupp_s.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSupp_s.Properties.MaxLength = 5
        Me.txtSupp_s.Size = New System.Drawing.Size(94, 20)
        Me.txtSupp_s.TabIndex = 1
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Appearance.Options.UseForeColor = True
        Me.LabelControl5.Location = New System.Drawing.Point(306, 80)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(17, 14)
        Me.LabelControl5.TabIndex = 21
        Me.LabelControl5.Text = "s/d"
        '
        'txtFaktur_s
        '
        Me.txtFaktur_s.EditValue = ""
        Me.txtFaktur_s.Location = New System.Drawing.Point(333, 54)
        Me.txtFaktur_s.Name = "txtFaktur_s"
        Me.txtFaktur_s.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFaktur_s.Properties.Appearance.Options.UseFont = True
        Me.txtFaktur_s.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtFaktur_s.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFaktur_s.Properties.MaxLength = 20
        Me.txtFaktur_s.Size = New System.Drawing.Size(181, 20)
        Me.txtFaktur_s.TabIndex = 3
        '
        'LabelControl12
        '
        Me.LabelControl12.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl12.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl12.Appearance.Options.UseFont = True
        Me.LabelControl12.Appearance.Options.UseForeColor = True
        Me.LabelControl12.Location = New System.Drawing.Point(12, 148)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(28, 14)
        Me.LabelControl12.TabIndex = 106
        Me.LabelControl12.Text = "P/N :"
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Appearance.Options.UseForeColor = True
        Me.LabelControl3.Location = New System.Drawing.Point(12, 33)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(72, 14)
        Me.LabelControl3.TabIndex = 15
        Me.LabelControl3.Text = "s/d Supplier :"
        '
        'txtPN_d
        '
        Me.txtPN_d.EditValue = ""
        Me.txtPN_d.Location = New System.Drawing.Point(114, 146)
        Me.txtPN_d.Name = "txtPN_d"
        Me.txtPN_d.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPN_d.Properties.Appearance.Options.UseFont = True
        Me.txtPN_d.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtPN_d.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPN_d.Properties.MaxLength = 20
        Me.txtPN_d.Size = New System.Drawing.Size(181, 20)
        Me.txtPN_d.TabIndex = 101
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Appearance.Options.UseForeColor = True
        Me.LabelControl2.Location = New System.Drawing.Point(306, 57)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(17, 14)
        Me.LabelControl2.TabIndex = 17
        Me.LabelControl2.Text = "s/d"
        '
        'txtNamaBarang
        '
        Me.txtNamaBarang.Location = New System.Drawing.Point(211, 123)
        Me.txtNamaBarang.Name = "txtNamaBarang"
        Me.txtNamaBarang.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaBarang.Properties.Appearance.Options.UseFont = True
        Me.txtNamaBarang.Properties.ReadOnly = True
        Me.txtNamaBarang.Size = New System.Drawing.Size(303, 20)
        Me.txtNamaBarang.TabIndex = 105
        '
        'LabelControl15
        '
        Me.LabelControl15.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl15.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl15.Appearance.Options.UseFont = True
        Me.LabelControl15.Appearance.Options.UseForeColor = True
        Me.LabelControl15.Location = New System.Drawing.Point(12, 125)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(77, 14)
        Me.LabelControl15.TabIndex = 104
        Me.LabelControl15.Text = "Kode Barang :"
        '
        'txtKodeBarang
        '
        Me.txtKodeBarang.EditValue = ""
        Me.txtKodeBarang.Location = New System.Drawing.Point(114, 123)
        Me.txtKodeBarang.Name = "txtKodeBarang"
        Me.txtKodeBarang.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKodeBarang.Properties.Appearance.Options.UseFont = True
        Me.txtKodeBarang.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtKodeBarang.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtKodeBarang.Properties.MaxLength = 5
        Me.txtKodeBarang.Size = New System.Drawing.Size(94, 20)
        Me.txtKodeBarang.TabIndex = 100
        '
        'LabelControl16
        '
        Me.LabelControl16.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl16.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl16.Appearance.Options.UseFont = True
        Me.LabelControl16.Appearance.Options.UseForeColor = True
        Me.LabelControl16.Location = New System.Drawing.Point(12, 102)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(69, 14)
        Me.LabelControl16.TabIndex = 103
        Me.LabelControl16.Text = "Klp. Barang :"
        '
        'txtKlpBarang
        '
        Me.txtKlpBarang.EditValue = ""
        Me.txtKlpBarang.Location = New System.Drawing.Point(114, 100)
        Me.txtKlpBarang.Name = "txtKlpBarang"
        Me.txtKlpBarang.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKlpBarang.Properties.Appearance.Options.UseFont = True
        Me.txtKlpBarang.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtKlpBarang.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtKlpBarang.Properties.MaxLength = 5
        Me.txtKlpBarang.Size = New System.Drawing.Size(94, 20)
        Me.txtKlpBarang.TabIndex = 99
        '
        'LabelControl13
        '
        Me.LabelControl13.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl13.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl13.Appearance.Options.UseFont = True
        Me.LabelControl13.Appearance.Options.UseForeColor = True
        Me.LabelControl13.Location = New System.Drawing.Point(12, 171)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(50, 14)
        Me.LabelControl13.TabIndex = 50
        Me.LabelControl13.Text = "Gudang :"
        '
        'txtNamaGD
        '
        Me.txtNamaGD.Location = New System.Drawing.Point(168, 169)
        Me.txtNamaGD.Name = "txtNamaGD"
        Me.txtNamaGD.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaGD.Properties.Appearance.Options.UseFont = True
        Me.txtNamaGD.Properties.MaxLength = 20
        Me.txtNamaGD.Properties.ReadOnly = True
        Me.txtNamaGD.Size = New System.Drawing.Size(346, 20)
        Me.txtNamaGD.TabIndex = 51
        '
        'txtGD
        '
        Me.txtGD.Location = New System.Drawing.Point(114, 169)
        Me.txtGD.Name = "txtGD"
        Me.txtGD.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGD.Properties.Appearance.Options.UseFont = True
        Me.txtGD.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtGD.Properties.MaxLength = 2
        Me.txtGD.Size = New System.Drawing.Size(51, 20)
        Me.txtGD.TabIndex = 49
        '
        'PanelControl1
        '
        Me.PanelControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelControl1.Controls.Add(Me.SimpleButton2)
        Me.PanelControl1.Location = New System.Drawing.Point(12, 632)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(1341, 50)
        Me.PanelControl1.TabIndex = 112
        '
        'SimpleButton2
        '
        Me.SimpleButton2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SimpleButton2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleButton2.Appearance.Options.UseFont = True
        Me.SimpleButton2.ImageOptions.Image = CType(resources.GetObject("SimpleButton2.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton2.Location = New System.Drawing.Point(1235, 5)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(101, 40)
        Me.SimpleButton2.TabIndex = 6
        Me.SimpleButton2.Text = "Close"
        '
        'GridControl1
        '
        Me.GridControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridControl1.Location = New System.Drawing.Point(12, 253)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.repCetak})
        Me.GridControl1.Size = New System.Drawing.Size(1341, 373)
        Me.GridControl1.TabIndex = 113
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.Appearance.FooterPanel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridView1.Appearance.FooterPanel.Options.UseFont = True
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.NO_FAKTUR, Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.GridColumn6, Me.GridColumn7, Me.GridColumn8, Me.GridColumn9})
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.GroupCount = 1
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridView1.OptionsBehavior.AutoExpandAllGroups = True
        Me.GridView1.OptionsNavigation.EnterMoveNextColumn = True
        Me.GridView1.OptionsView.ColumnAutoWidth = False
        Me.GridView1.OptionsView.ShowFooter = True
        Me.GridView1.OptionsView.ShowGroupPanel = False
        Me.GridView1.OptionsView.ShowIndicator = False
        Me.GridView1.OptionsView.ShowViewCaption = True
        Me.GridView1.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.NO_FAKTUR, DevExpress.Data.ColumnSortOrder.Ascending)})
        Me.GridView1.ViewCaption = "List Faktur Pembelian"
        '
        'NO_FAKTUR
        '
        Me.NO_FAKTUR.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NO_FAKTUR.AppearanceCell.Options.UseFont = True
        Me.NO_FAKTUR.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NO_FAKTUR.AppearanceHeader.Options.UseFont = True
        Me.NO_FAKTUR.Caption = "Faktur"
        Me.NO_FAKTUR.FieldName = "SORT"
        Me.NO_FAKTUR.Name = "NO_FAKTUR"
        Me.NO_FAKTUR.OptionsColumn.AllowEdit = False
        Me.NO_FAKTUR.OptionsColumn.AllowFocus = False
        Me.NO_FAKTUR.OptionsColumn.FixedWidth = True
        Me.NO_FAKTUR.OptionsColumn.ReadOnly = True
        Me.NO_FAKTUR.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count, "NO_FAKTUR", "Total : {0:#,##0}")})
        Me.NO_FAKTUR.Visible = True
        Me.NO_FAKTUR.VisibleIndex = 0
        Me.NO_FAKTUR.Width = 150
        '
        'GridColumn1
        '
        Me.GridColumn1.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GridColumn1.AppearanceCell.Options.UseFont = True
        Me.GridColumn1.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GridColumn1.AppearanceHeader.Options.UseFont = True
        Me.GridColumn1.Caption = "IMEI"
        Me.GridColumn1.FieldName = "SN"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 200
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Nama Barang"
        Me.GridColumn2.FieldName = "NAMA"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        Me.GridColumn2.Width = 300
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn3.Caption = "GD"
        Me.GridColumn3.FieldName = "GD"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 2
        Me.GridColumn3.Width = 40
        '
        'GridColumn4
        '
        Me.GridColumn4.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn4.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.GridColumn4.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn4.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.GridColumn4.Caption = "Harga Beli"
        Me.GridColumn4.DisplayFormat.FormatString = "#,##0"
        Me.GridColumn4.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn4.FieldName = "HARGA"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 3
        Me.GridColumn4.Width = 100
        '
        'GridColumn5
        '
        Me.GridColumn5.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn5.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn5.Caption = " | "
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 4
        Me.GridColumn5.Width = 20
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "Faktur Jual"
        Me.GridColumn6.FieldName = "FAKTUR_JUAL"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 5
        Me.GridColumn6.Width = 120
        '
        'GridColumn7
        '
        Me.GridColumn7.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn7.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn7.Caption = "Tgl. Jual"
        Me.GridColumn7.FieldName = "TGL_JUAL"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 6
        '
        'GridColumn8
        '
        Me.GridColumn8.Caption = "Pelanggan"
        Me.GridColumn8.FieldName = "NPELANGGAN"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 7
        Me.GridColumn8.Width = 200
        '
        'GridColumn9
        '
        Me.GridColumn9.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn9.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.GridColumn9.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn9.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.GridColumn9.Caption = "Harga Jual"
        Me.GridColumn9.FieldName = "HARGA_JUAL"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 8
        Me.GridColumn9.Width = 100
        '
        'repCetak
        '
        Me.repCetak.AutoHeight = False
        Me.repCetak.Name = "repCetak"
        '
        'frmDaftarImeiBeliJual
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1365, 694)
        Me.Controls.Add(Me.GridControl1)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.PanelControl2)
        Me.Name = "frmDaftarImeiBeliJual"
        Me.Text = "Daftar Imei Pembelian Yang Terjual"
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.PanelControl2.PerformLayout()
        CType(Me.txtNamaKel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaSupp_s.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaSupp_d.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSupp_d.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl_d.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl_d.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPN_s.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFaktur_d.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl_s.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl_s.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSupp_s.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFaktur_s.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPN_d.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaBarang.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKodeBarang.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKlpBarang.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaGD.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGD.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repCetak, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SimpleButton3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtNamaKel As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtNamaSupp_s As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtNamaSupp_d As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtSupp_d As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents dtTgl_d As DevExpress.XtraEditors.DateEdit
    Friend WithEvents txtPN_s As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtFaktur_d As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents dtTgl_s As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtSupp_s As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtFaktur_s As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtPN_d As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaBarang As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtKodeBarang As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtKlpBarang As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaGD As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtGD As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents NO_FAKTUR As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repCetak As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
End Class
