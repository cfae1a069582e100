<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNotaDebetDetil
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
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.txtNamaTipeBayar = New DevExpress.XtraEditors.TextEdit()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.cmdKeluar = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSimpan = New DevExpress.XtraEditors.SimpleButton()
        Me.txtDK = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.txtSaldo = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaSupp = New DevExpress.XtraEditors.TextEdit()
        Me.txtSupp = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtFaktur = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtKet = New DevExpress.XtraEditors.TextEdit()
        Me.txtTipeBayar = New DevExpress.XtraEditors.ButtonEdit()
        Me.dtJTGL = New DevExpress.XtraEditors.DateEdit()
        Me.dtTgl = New DevExpress.XtraEditors.DateEdit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.txtNamaTipeBayar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.txtDK.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSaldo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaSupp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSupp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFaktur.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKet.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTipeBayar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtJTGL.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtJTGL.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.SimpleButton1)
        Me.GroupControl1.Controls.Add(Me.txtNamaTipeBayar)
        Me.GroupControl1.Controls.Add(Me.PanelControl2)
        Me.GroupControl1.Controls.Add(Me.txtDK)
        Me.GroupControl1.Controls.Add(Me.LabelControl8)
        Me.GroupControl1.Controls.Add(Me.txtSaldo)
        Me.GroupControl1.Controls.Add(Me.LabelControl6)
        Me.GroupControl1.Controls.Add(Me.LabelControl5)
        Me.GroupControl1.Controls.Add(Me.LabelControl4)
        Me.GroupControl1.Controls.Add(Me.LabelControl2)
        Me.GroupControl1.Controls.Add(Me.LabelControl1)
        Me.GroupControl1.Controls.Add(Me.LabelControl3)
        Me.GroupControl1.Controls.Add(Me.txtNamaSupp)
        Me.GroupControl1.Controls.Add(Me.txtSupp)
        Me.GroupControl1.Controls.Add(Me.txtFaktur)
        Me.GroupControl1.Controls.Add(Me.txtKet)
        Me.GroupControl1.Controls.Add(Me.txtTipeBayar)
        Me.GroupControl1.Controls.Add(Me.dtJTGL)
        Me.GroupControl1.Controls.Add(Me.dtTgl)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(588, 234)
        Me.GroupControl1.TabIndex = 0
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Appearance.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleButton1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.SimpleButton1.Appearance.Options.UseFont = True
        Me.SimpleButton1.Appearance.Options.UseForeColor = True
        Me.SimpleButton1.Location = New System.Drawing.Point(298, 51)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(101, 20)
        Me.SimpleButton1.TabIndex = 2
        Me.SimpleButton1.Text = "Pilih Banyak Faktur"
        '
        'txtNamaTipeBayar
        '
        Me.txtNamaTipeBayar.Location = New System.Drawing.Point(235, 97)
        Me.txtNamaTipeBayar.Name = "txtNamaTipeBayar"
        Me.txtNamaTipeBayar.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaTipeBayar.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaTipeBayar.Properties.Appearance.Options.UseFont = True
        Me.txtNamaTipeBayar.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaTipeBayar.Properties.MaxLength = 20
        Me.txtNamaTipeBayar.Properties.ReadOnly = True
        Me.txtNamaTipeBayar.Size = New System.Drawing.Size(342, 20)
        Me.txtNamaTipeBayar.TabIndex = 35
        Me.txtNamaTipeBayar.TabStop = False
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.cmdKeluar)
        Me.PanelControl2.Controls.Add(Me.cmdSimpan)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl2.Location = New System.Drawing.Point(2, 194)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(584, 38)
        Me.PanelControl2.TabIndex = 5
        '
        'cmdKeluar
        '
        Me.cmdKeluar.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdKeluar.Appearance.Options.UseFont = True
        Me.cmdKeluar.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.cmdKeluar.Location = New System.Drawing.Point(476, 5)
        Me.cmdKeluar.Name = "cmdKeluar"
        Me.cmdKeluar.Size = New System.Drawing.Size(103, 28)
        Me.cmdKeluar.TabIndex = 1
        Me.cmdKeluar.TabStop = False
        Me.cmdKeluar.Text = "&Keluar"
        '
        'cmdSimpan
        '
        Me.cmdSimpan.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSimpan.Appearance.Options.UseFont = True
        Me.cmdSimpan.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.cmdSimpan.Location = New System.Drawing.Point(372, 5)
        Me.cmdSimpan.Name = "cmdSimpan"
        Me.cmdSimpan.Size = New System.Drawing.Size(103, 28)
        Me.cmdSimpan.TabIndex = 0
        Me.cmdSimpan.TabStop = False
        Me.cmdSimpan.Text = "&Simpan"
        '
        'txtDK
        '
        Me.txtDK.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtDK.Location = New System.Drawing.Point(114, 166)
        Me.txtDK.Name = "txtDK"
        Me.txtDK.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDK.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtDK.Properties.Appearance.Options.UseFont = True
        Me.txtDK.Properties.Appearance.Options.UseForeColor = True
        Me.txtDK.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtDK.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtDK.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtDK.Properties.MaxLength = 20
        Me.txtDK.Properties.NullText = "0"
        Me.txtDK.Size = New System.Drawing.Size(180, 20)
        Me.txtDK.TabIndex = 7
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl8.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl8.Location = New System.Drawing.Point(14, 168)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(94, 18)
        Me.LabelControl8.TabIndex = 30
        Me.LabelControl8.Text = "Nota D/K :"
        '
        'txtSaldo
        '
        Me.txtSaldo.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtSaldo.Location = New System.Drawing.Point(114, 143)
        Me.txtSaldo.Name = "txtSaldo"
        Me.txtSaldo.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaldo.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtSaldo.Properties.Appearance.Options.UseFont = True
        Me.txtSaldo.Properties.Appearance.Options.UseForeColor = True
        Me.txtSaldo.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtSaldo.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtSaldo.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtSaldo.Properties.MaxLength = 20
        Me.txtSaldo.Properties.NullText = "0"
        Me.txtSaldo.Properties.ReadOnly = True
        Me.txtSaldo.Size = New System.Drawing.Size(180, 20)
        Me.txtSaldo.TabIndex = 6
        Me.txtSaldo.TabStop = False
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl6.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl6.Location = New System.Drawing.Point(14, 145)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(94, 18)
        Me.LabelControl6.TabIndex = 26
        Me.LabelControl6.Text = "Saldo Hutang :"
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl5.Location = New System.Drawing.Point(14, 122)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(71, 14)
        Me.LabelControl5.TabIndex = 24
        Me.LabelControl5.Text = "Keterangan :"
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl4.Location = New System.Drawing.Point(14, 99)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(65, 14)
        Me.LabelControl4.TabIndex = 22
        Me.LabelControl4.Text = "Tipe Bayar :"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl2.Location = New System.Drawing.Point(14, 76)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(51, 14)
        Me.LabelControl2.TabIndex = 20
        Me.LabelControl2.Text = "Tanggal :"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl1.Location = New System.Drawing.Point(14, 53)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(65, 14)
        Me.LabelControl1.TabIndex = 14
        Me.LabelControl1.Text = "No. Faktur :"
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl3.Location = New System.Drawing.Point(14, 30)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(51, 14)
        Me.LabelControl3.TabIndex = 11
        Me.LabelControl3.Text = "Supplier :"
        '
        'txtNamaSupp
        '
        Me.txtNamaSupp.Location = New System.Drawing.Point(235, 28)
        Me.txtNamaSupp.Name = "txtNamaSupp"
        Me.txtNamaSupp.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaSupp.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaSupp.Properties.Appearance.Options.UseFont = True
        Me.txtNamaSupp.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaSupp.Properties.MaxLength = 20
        Me.txtNamaSupp.Properties.ReadOnly = True
        Me.txtNamaSupp.Size = New System.Drawing.Size(342, 20)
        Me.txtNamaSupp.TabIndex = 13
        Me.txtNamaSupp.TabStop = False
        '
        'txtSupp
        '
        Me.txtSupp.Location = New System.Drawing.Point(114, 28)
        Me.txtSupp.Name = "txtSupp"
        Me.txtSupp.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSupp.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtSupp.Properties.Appearance.Options.UseFont = True
        Me.txtSupp.Properties.Appearance.Options.UseForeColor = True
        Me.txtSupp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtSupp.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSupp.Properties.MaxLength = 5
        Me.txtSupp.Size = New System.Drawing.Size(118, 20)
        Me.txtSupp.TabIndex = 0
        '
        'txtFaktur
        '
        Me.txtFaktur.EditValue = ""
        Me.txtFaktur.Location = New System.Drawing.Point(114, 51)
        Me.txtFaktur.Name = "txtFaktur"
        Me.txtFaktur.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFaktur.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtFaktur.Properties.Appearance.Options.UseFont = True
        Me.txtFaktur.Properties.Appearance.Options.UseForeColor = True
        Me.txtFaktur.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtFaktur.Properties.MaxLength = 15
        Me.txtFaktur.Size = New System.Drawing.Size(180, 20)
        Me.txtFaktur.TabIndex = 1
        '
        'txtKet
        '
        Me.txtKet.EditValue = ""
        Me.txtKet.Location = New System.Drawing.Point(114, 120)
        Me.txtKet.Name = "txtKet"
        Me.txtKet.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKet.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtKet.Properties.Appearance.Options.UseFont = True
        Me.txtKet.Properties.Appearance.Options.UseForeColor = True
        Me.txtKet.Properties.MaxLength = 100
        Me.txtKet.Size = New System.Drawing.Size(463, 20)
        Me.txtKet.TabIndex = 5
        '
        'txtTipeBayar
        '
        Me.txtTipeBayar.EditValue = ""
        Me.txtTipeBayar.Location = New System.Drawing.Point(114, 97)
        Me.txtTipeBayar.Name = "txtTipeBayar"
        Me.txtTipeBayar.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipeBayar.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtTipeBayar.Properties.Appearance.Options.UseFont = True
        Me.txtTipeBayar.Properties.Appearance.Options.UseForeColor = True
        Me.txtTipeBayar.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtTipeBayar.Properties.MaxLength = 2
        Me.txtTipeBayar.Size = New System.Drawing.Size(118, 20)
        Me.txtTipeBayar.TabIndex = 4
        '
        'dtJTGL
        '
        Me.dtJTGL.EditValue = Nothing
        Me.dtJTGL.Location = New System.Drawing.Point(235, 74)
        Me.dtJTGL.Name = "dtJTGL"
        Me.dtJTGL.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtJTGL.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.dtJTGL.Properties.Appearance.Options.UseFont = True
        Me.dtJTGL.Properties.Appearance.Options.UseForeColor = True
        Me.dtJTGL.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.dtJTGL.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.dtJTGL.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.dtJTGL.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.dtJTGL.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.Strong
        Me.dtJTGL.Properties.Mask.BeepOnError = True
        Me.dtJTGL.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.dtJTGL.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dtJTGL.Properties.MaxLength = 30
        Me.dtJTGL.Properties.ReadOnly = True
        Me.dtJTGL.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtJTGL.Size = New System.Drawing.Size(118, 20)
        Me.dtJTGL.TabIndex = 21
        Me.dtJTGL.TabStop = False
        '
        'dtTgl
        '
        Me.dtTgl.EditValue = Nothing
        Me.dtTgl.Location = New System.Drawing.Point(114, 74)
        Me.dtTgl.Name = "dtTgl"
        Me.dtTgl.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtTgl.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.dtTgl.Properties.Appearance.Options.UseFont = True
        Me.dtTgl.Properties.Appearance.Options.UseForeColor = True
        Me.dtTgl.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.dtTgl.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.dtTgl.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.dtTgl.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.dtTgl.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.Strong
        Me.dtTgl.Properties.Mask.BeepOnError = True
        Me.dtTgl.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.dtTgl.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dtTgl.Properties.MaxLength = 30
        Me.dtTgl.Properties.ReadOnly = True
        Me.dtTgl.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtTgl.Size = New System.Drawing.Size(118, 20)
        Me.dtTgl.TabIndex = 3
        Me.dtTgl.TabStop = False
        '
        'frmNotaDebetDetil
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(588, 234)
        Me.Controls.Add(Me.GroupControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNotaDebetDetil"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Nota Debet Detil"
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.txtNamaTipeBayar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.txtDK.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSaldo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaSupp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSupp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFaktur.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKet.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTipeBayar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtJTGL.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtJTGL.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtNamaTipeBayar As DevExpress.XtraEditors.TextEdit
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents txtDK As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtSaldo As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaSupp As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtSupp As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtFaktur As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtKet As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtTipeBayar As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents dtJTGL As DevExpress.XtraEditors.DateEdit
    Friend WithEvents dtTgl As DevExpress.XtraEditors.DateEdit
    Friend WithEvents cmdKeluar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSimpan As DevExpress.XtraEditors.SimpleButton
End Class
