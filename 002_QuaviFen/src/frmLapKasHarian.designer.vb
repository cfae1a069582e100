<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLapKasHarian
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
        Me.dtTgl_d = New DevExpress.XtraEditors.DateEdit()
        Me.txtNamaTipeBayar = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.txtTipeBayar = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtToko = New DevExpress.XtraEditors.ButtonEdit()
        Me.lblToko = New DevExpress.XtraEditors.LabelControl()
        Me.dtTgl_s = New DevExpress.XtraEditors.DateEdit()
        Me.txtNamaToko = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.dtTgl_d.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl_d.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaTipeBayar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTipeBayar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtToko.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl_s.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl_s.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaToko.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.GroupControl1.Size = New System.Drawing.Size(623, 437)
        Me.GroupControl1.TabIndex = 5
        Me.GroupControl1.Text = "Laporan Kas Harian"
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.dtTgl_d)
        Me.PanelControl2.Controls.Add(Me.txtNamaTipeBayar)
        Me.PanelControl2.Controls.Add(Me.LabelControl9)
        Me.PanelControl2.Controls.Add(Me.txtTipeBayar)
        Me.PanelControl2.Controls.Add(Me.txtToko)
        Me.PanelControl2.Controls.Add(Me.lblToko)
        Me.PanelControl2.Controls.Add(Me.dtTgl_s)
        Me.PanelControl2.Controls.Add(Me.txtNamaToko)
        Me.PanelControl2.Controls.Add(Me.LabelControl6)
        Me.PanelControl2.Controls.Add(Me.LabelControl5)
        Me.PanelControl2.Location = New System.Drawing.Point(12, 30)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(526, 85)
        Me.PanelControl2.TabIndex = 34
        '
        'dtTgl_d
        '
        Me.dtTgl_d.EditValue = ""
        Me.dtTgl_d.Location = New System.Drawing.Point(114, 8)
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
        Me.dtTgl_d.TabIndex = 0
        '
        'txtNamaTipeBayar
        '
        Me.txtNamaTipeBayar.Location = New System.Drawing.Point(171, 32)
        Me.txtNamaTipeBayar.Name = "txtNamaTipeBayar"
        Me.txtNamaTipeBayar.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaTipeBayar.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaTipeBayar.Properties.Appearance.Options.UseFont = True
        Me.txtNamaTipeBayar.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaTipeBayar.Properties.MaxLength = 20
        Me.txtNamaTipeBayar.Properties.ReadOnly = True
        Me.txtNamaTipeBayar.Size = New System.Drawing.Size(343, 20)
        Me.txtNamaTipeBayar.TabIndex = 33
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl9.Location = New System.Drawing.Point(14, 36)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(65, 14)
        Me.LabelControl9.TabIndex = 27
        Me.LabelControl9.Text = "Tipe Bayar :"
        '
        'txtTipeBayar
        '
        Me.txtTipeBayar.Location = New System.Drawing.Point(114, 32)
        Me.txtTipeBayar.Name = "txtTipeBayar"
        Me.txtTipeBayar.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipeBayar.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtTipeBayar.Properties.Appearance.Options.UseFont = True
        Me.txtTipeBayar.Properties.Appearance.Options.UseForeColor = True
        Me.txtTipeBayar.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtTipeBayar.Properties.MaxLength = 2
        Me.txtTipeBayar.Size = New System.Drawing.Size(51, 20)
        Me.txtTipeBayar.TabIndex = 32
        '
        'txtToko
        '
        Me.txtToko.Location = New System.Drawing.Point(114, 56)
        Me.txtToko.Name = "txtToko"
        Me.txtToko.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtToko.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtToko.Properties.Appearance.Options.UseFont = True
        Me.txtToko.Properties.Appearance.Options.UseForeColor = True
        Me.txtToko.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtToko.Properties.MaxLength = 2
        Me.txtToko.Size = New System.Drawing.Size(51, 20)
        Me.txtToko.TabIndex = 6
        '
        'lblToko
        '
        Me.lblToko.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblToko.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblToko.Location = New System.Drawing.Point(14, 60)
        Me.lblToko.Name = "lblToko"
        Me.lblToko.Size = New System.Drawing.Size(36, 14)
        Me.lblToko.TabIndex = 30
        Me.lblToko.Text = "Toko :"
        '
        'dtTgl_s
        '
        Me.dtTgl_s.EditValue = ""
        Me.dtTgl_s.Location = New System.Drawing.Point(333, 8)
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
        Me.dtTgl_s.TabIndex = 1
        '
        'txtNamaToko
        '
        Me.txtNamaToko.Location = New System.Drawing.Point(171, 56)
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
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl6.Location = New System.Drawing.Point(14, 10)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(51, 14)
        Me.LabelControl6.TabIndex = 19
        Me.LabelControl6.Text = "Tanggal :"
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl5.Location = New System.Drawing.Point(301, 10)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(17, 14)
        Me.LabelControl5.TabIndex = 21
        Me.LabelControl5.Text = "s/d"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.SimpleButton2)
        Me.PanelControl1.Controls.Add(Me.SimpleButton1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl1.Location = New System.Drawing.Point(2, 395)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(619, 40)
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
        'frmLapKasHarian
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(623, 437)
        Me.Controls.Add(Me.GroupControl1)
        Me.KeyPreview = True
        Me.Name = "frmLapKasHarian"
        Me.Text = "Laporan Kas Harian"
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.PanelControl2.PerformLayout()
        CType(Me.dtTgl_d.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl_d.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaTipeBayar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTipeBayar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtToko.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl_s.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl_s.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaToko.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents dtTgl_d As DevExpress.XtraEditors.DateEdit
    Friend WithEvents txtNamaTipeBayar As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtTipeBayar As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtToko As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents lblToko As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dtTgl_s As DevExpress.XtraEditors.DateEdit
    Friend WithEvents txtNamaToko As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
End Class
