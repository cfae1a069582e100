<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLapUmurHutang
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
        Me.chkNoFaktur = New DevExpress.XtraEditors.CheckEdit()
        Me.txtSupp = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.txtInterval = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.txtToko = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNamaSupplier = New DevExpress.XtraEditors.TextEdit()
        Me.lblToko = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaToko = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.dtTgl = New DevExpress.XtraEditors.DateEdit()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.GroupControl1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.GroupControl1.SuspendLayout
        CType(Me.PanelControl2,System.ComponentModel.ISupportInitialize).BeginInit
        Me.PanelControl2.SuspendLayout
        CType(Me.chkNoFaktur.Properties,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.txtSupp.Properties,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.txtInterval.Properties,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.txtToko.Properties,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.txtNamaSupplier.Properties,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.txtNamaToko.Properties,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.dtTgl.Properties.VistaTimeProperties,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.dtTgl.Properties,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.PanelControl1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.PanelControl1.SuspendLayout
        Me.SuspendLayout
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.GroupControl1.AppearanceCaption.ForeColor = System.Drawing.Color.Black
        Me.GroupControl1.AppearanceCaption.Options.UseFont = true
        Me.GroupControl1.AppearanceCaption.Options.UseForeColor = true
        Me.GroupControl1.Controls.Add(Me.PanelControl2)
        Me.GroupControl1.Controls.Add(Me.PanelControl1)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(818, 447)
        Me.GroupControl1.TabIndex = 1
        Me.GroupControl1.Text = "Laporan Umur Hutang"
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.chkNoFaktur)
        Me.PanelControl2.Controls.Add(Me.txtSupp)
        Me.PanelControl2.Controls.Add(Me.LabelControl2)
        Me.PanelControl2.Controls.Add(Me.txtInterval)
        Me.PanelControl2.Controls.Add(Me.LabelControl1)
        Me.PanelControl2.Controls.Add(Me.txtToko)
        Me.PanelControl2.Controls.Add(Me.txtNamaSupplier)
        Me.PanelControl2.Controls.Add(Me.lblToko)
        Me.PanelControl2.Controls.Add(Me.LabelControl4)
        Me.PanelControl2.Controls.Add(Me.txtNamaToko)
        Me.PanelControl2.Controls.Add(Me.LabelControl6)
        Me.PanelControl2.Controls.Add(Me.dtTgl)
        Me.PanelControl2.Location = New System.Drawing.Point(12, 30)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(529, 133)
        Me.PanelControl2.TabIndex = 39
        '
        'chkNoFaktur
        '
        Me.chkNoFaktur.Location = New System.Drawing.Point(112, 80)
        Me.chkNoFaktur.Name = "chkNoFaktur"
        Me.chkNoFaktur.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chkNoFaktur.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.chkNoFaktur.Properties.Appearance.Options.UseFont = true
        Me.chkNoFaktur.Properties.Appearance.Options.UseForeColor = true
        Me.chkNoFaktur.Properties.Caption = "Tampilkan No Faktur"
        Me.chkNoFaktur.Size = New System.Drawing.Size(402, 19)
        Me.chkNoFaktur.TabIndex = 73
        '
        'txtSupp
        '
        Me.txtSupp.EditValue = ""
        Me.txtSupp.Location = New System.Drawing.Point(114, 8)
        Me.txtSupp.Name = "txtSupp"
        Me.txtSupp.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtSupp.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtSupp.Properties.Appearance.Options.UseFont = true
        Me.txtSupp.Properties.Appearance.Options.UseForeColor = true
        Me.txtSupp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtSupp.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSupp.Properties.MaxLength = 5
        Me.txtSupp.Size = New System.Drawing.Size(97, 20)
        Me.txtSupp.TabIndex = 0
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LabelControl2.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl2.Location = New System.Drawing.Point(171, 59)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(19, 14)
        Me.LabelControl2.TabIndex = 38
        Me.LabelControl2.Text = "hari"
        '
        'txtInterval
        '
        Me.txtInterval.EditValue = New Decimal(New Integer() {30, 0, 0, 0})
        Me.txtInterval.Location = New System.Drawing.Point(114, 56)
        Me.txtInterval.Name = "txtInterval"
        Me.txtInterval.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtInterval.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtInterval.Properties.Appearance.Options.UseFont = true
        Me.txtInterval.Properties.Appearance.Options.UseForeColor = true
        Me.txtInterval.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtInterval.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtInterval.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.txtInterval.Properties.MaxLength = 5
        Me.txtInterval.Properties.NullText = "0"
        Me.txtInterval.Size = New System.Drawing.Size(51, 20)
        Me.txtInterval.TabIndex = 2
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl1.Location = New System.Drawing.Point(14, 58)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(49, 14)
        Me.LabelControl1.TabIndex = 37
        Me.LabelControl1.Text = "Interval :"
        '
        'txtToko
        '
        Me.txtToko.Location = New System.Drawing.Point(114, 103)
        Me.txtToko.Name = "txtToko"
        Me.txtToko.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtToko.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtToko.Properties.Appearance.Options.UseFont = true
        Me.txtToko.Properties.Appearance.Options.UseForeColor = true
        Me.txtToko.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtToko.Properties.MaxLength = 2
        Me.txtToko.Size = New System.Drawing.Size(51, 20)
        Me.txtToko.TabIndex = 3
        '
        'txtNamaSupplier
        '
        Me.txtNamaSupplier.Location = New System.Drawing.Point(217, 8)
        Me.txtNamaSupplier.Name = "txtNamaSupplier"
        Me.txtNamaSupplier.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtNamaSupplier.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaSupplier.Properties.Appearance.Options.UseFont = true
        Me.txtNamaSupplier.Properties.Appearance.Options.UseForeColor = true
        Me.txtNamaSupplier.Properties.MaxLength = 20
        Me.txtNamaSupplier.Properties.ReadOnly = true
        Me.txtNamaSupplier.Size = New System.Drawing.Size(297, 20)
        Me.txtNamaSupplier.TabIndex = 35
        '
        'lblToko
        '
        Me.lblToko.Appearance.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblToko.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblToko.Location = New System.Drawing.Point(14, 105)
        Me.lblToko.Name = "lblToko"
        Me.lblToko.Size = New System.Drawing.Size(36, 14)
        Me.lblToko.TabIndex = 30
        Me.lblToko.Text = "Toko :"
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LabelControl4.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl4.Location = New System.Drawing.Point(14, 10)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(51, 14)
        Me.LabelControl4.TabIndex = 34
        Me.LabelControl4.Text = "Supplier :"
        '
        'txtNamaToko
        '
        Me.txtNamaToko.Location = New System.Drawing.Point(171, 103)
        Me.txtNamaToko.Name = "txtNamaToko"
        Me.txtNamaToko.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtNamaToko.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaToko.Properties.Appearance.Options.UseFont = true
        Me.txtNamaToko.Properties.Appearance.Options.UseForeColor = true
        Me.txtNamaToko.Properties.MaxLength = 20
        Me.txtNamaToko.Properties.ReadOnly = true
        Me.txtNamaToko.Size = New System.Drawing.Size(343, 20)
        Me.txtNamaToko.TabIndex = 31
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LabelControl6.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl6.Location = New System.Drawing.Point(14, 32)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(51, 14)
        Me.LabelControl6.TabIndex = 19
        Me.LabelControl6.Text = "Tanggal :"
        '
        'dtTgl
        '
        Me.dtTgl.EditValue = ""
        Me.dtTgl.Location = New System.Drawing.Point(114, 32)
        Me.dtTgl.Name = "dtTgl"
        Me.dtTgl.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.dtTgl.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.dtTgl.Properties.Appearance.Options.UseFont = true
        Me.dtTgl.Properties.Appearance.Options.UseForeColor = true
        Me.dtTgl.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtTgl.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.dtTgl.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.dtTgl.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtTgl.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.dtTgl.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtTgl.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.Strong
        Me.dtTgl.Properties.Mask.BeepOnError = true
        Me.dtTgl.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.dtTgl.Properties.Mask.UseMaskAsDisplayFormat = true
        Me.dtTgl.Properties.MaxLength = 30
        Me.dtTgl.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtTgl.Size = New System.Drawing.Size(181, 20)
        Me.dtTgl.TabIndex = 1
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.SimpleButton2)
        Me.PanelControl1.Controls.Add(Me.SimpleButton1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl1.Location = New System.Drawing.Point(2, 405)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(814, 40)
        Me.PanelControl1.TabIndex = 28
        '
        'SimpleButton2
        '
        Me.SimpleButton2.Appearance.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.SimpleButton2.Appearance.Options.UseFont = true
        Me.SimpleButton2.Location = New System.Drawing.Point(120, 5)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(109, 29)
        Me.SimpleButton2.TabIndex = 1
        Me.SimpleButton2.TabStop = false
        Me.SimpleButton2.Text = "&Keluar"
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Appearance.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.SimpleButton1.Appearance.Options.UseFont = true
        Me.SimpleButton1.Location = New System.Drawing.Point(5, 5)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(109, 29)
        Me.SimpleButton1.TabIndex = 0
        Me.SimpleButton1.TabStop = false
        Me.SimpleButton1.Text = "&Preview"
        '
        'frmLapUmurHutang
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(818, 447)
        Me.Controls.Add(Me.GroupControl1)
        Me.KeyPreview = true
        Me.Name = "frmLapUmurHutang"
        Me.Text = "Laporan Umur Hutang"
        CType(Me.GroupControl1,System.ComponentModel.ISupportInitialize).EndInit
        Me.GroupControl1.ResumeLayout(false)
        CType(Me.PanelControl2,System.ComponentModel.ISupportInitialize).EndInit
        Me.PanelControl2.ResumeLayout(false)
        Me.PanelControl2.PerformLayout
        CType(Me.chkNoFaktur.Properties,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.txtSupp.Properties,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.txtInterval.Properties,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.txtToko.Properties,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.txtNamaSupplier.Properties,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.txtNamaToko.Properties,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.dtTgl.Properties.VistaTimeProperties,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.dtTgl.Properties,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PanelControl1,System.ComponentModel.ISupportInitialize).EndInit
        Me.PanelControl1.ResumeLayout(false)
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents txtSupp As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtInterval As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtToko As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtNamaSupplier As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblToko As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaToko As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dtTgl As DevExpress.XtraEditors.DateEdit
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents chkNoFaktur As DevExpress.XtraEditors.CheckEdit
End Class
