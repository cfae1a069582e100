<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTerimaUangSupplierInput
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTerimaUangSupplierInput))
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.memoKerusakan = New DevExpress.XtraEditors.MemoEdit()
        Me.txtSNLama = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNoFaktur = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaBarang = New DevExpress.XtraEditors.TextEdit()
        Me.txtGD_RETUR = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.txtKodeRetur = New DevExpress.XtraEditors.TextEdit()
        Me.txtHarga = New DevExpress.XtraEditors.SpinEdit()
        Me.txtKlpRetur = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl25 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl24 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl23 = New DevExpress.XtraEditors.LabelControl()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.memoKerusakan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSNLama.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNoFaktur.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaBarang.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGD_RETUR.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKodeRetur.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHarga.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKlpRetur.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SimpleButton2
        '
        Me.SimpleButton2.Image = CType(resources.GetObject("SimpleButton2.Image"), System.Drawing.Image)
        Me.SimpleButton2.Location = New System.Drawing.Point(424, 205)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(75, 34)
        Me.SimpleButton2.TabIndex = 5
        Me.SimpleButton2.Text = "Cancel"
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Image = CType(resources.GetObject("SimpleButton1.Image"), System.Drawing.Image)
        Me.SimpleButton1.Location = New System.Drawing.Point(347, 205)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(75, 34)
        Me.SimpleButton1.TabIndex = 4
        Me.SimpleButton1.Text = "Simpan"
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.LabelControl7)
        Me.GroupControl1.Controls.Add(Me.LabelControl8)
        Me.GroupControl1.Controls.Add(Me.memoKerusakan)
        Me.GroupControl1.Controls.Add(Me.txtSNLama)
        Me.GroupControl1.Controls.Add(Me.LabelControl3)
        Me.GroupControl1.Controls.Add(Me.txtNoFaktur)
        Me.GroupControl1.Controls.Add(Me.LabelControl5)
        Me.GroupControl1.Controls.Add(Me.txtNamaBarang)
        Me.GroupControl1.Controls.Add(Me.txtGD_RETUR)
        Me.GroupControl1.Controls.Add(Me.LabelControl6)
        Me.GroupControl1.Controls.Add(Me.txtKodeRetur)
        Me.GroupControl1.Controls.Add(Me.txtHarga)
        Me.GroupControl1.Controls.Add(Me.txtKlpRetur)
        Me.GroupControl1.Controls.Add(Me.LabelControl4)
        Me.GroupControl1.Controls.Add(Me.LabelControl25)
        Me.GroupControl1.Controls.Add(Me.LabelControl14)
        Me.GroupControl1.Controls.Add(Me.LabelControl24)
        Me.GroupControl1.Controls.Add(Me.LabelControl23)
        Me.GroupControl1.Location = New System.Drawing.Point(9, 10)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(490, 189)
        Me.GroupControl1.TabIndex = 6
        Me.GroupControl1.Text = "Imei Retur"
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.ForeColor = System.Drawing.Color.Black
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
        Me.LabelControl8.Location = New System.Drawing.Point(101, 52)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl8.TabIndex = 75
        Me.LabelControl8.Text = ":"
        '
        'memoKerusakan
        '
        Me.memoKerusakan.Location = New System.Drawing.Point(111, 118)
        Me.memoKerusakan.Name = "memoKerusakan"
        Me.memoKerusakan.Properties.ReadOnly = True
        Me.memoKerusakan.Size = New System.Drawing.Size(365, 63)
        Me.memoKerusakan.TabIndex = 68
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
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Location = New System.Drawing.Point(101, 121)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl3.TabIndex = 67
        Me.LabelControl3.Text = ":"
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
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Location = New System.Drawing.Point(14, 121)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(55, 14)
        Me.LabelControl5.TabIndex = 66
        Me.LabelControl5.Text = "Kerusakan"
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
        Me.txtNamaBarang.Properties.MaxLength = 2
        Me.txtNamaBarang.Properties.ReadOnly = True
        Me.txtNamaBarang.Size = New System.Drawing.Size(365, 20)
        Me.txtNamaBarang.TabIndex = 1
        Me.txtNamaBarang.TabStop = False
        '
        'txtGD_RETUR
        '
        Me.txtGD_RETUR.EditValue = ""
        Me.txtGD_RETUR.Location = New System.Drawing.Point(374, 95)
        Me.txtGD_RETUR.Name = "txtGD_RETUR"
        Me.txtGD_RETUR.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGD_RETUR.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtGD_RETUR.Properties.Appearance.Options.UseFont = True
        Me.txtGD_RETUR.Properties.Appearance.Options.UseForeColor = True
        Me.txtGD_RETUR.Properties.MaxLength = 2
        Me.txtGD_RETUR.Properties.ReadOnly = True
        Me.txtGD_RETUR.Size = New System.Drawing.Size(36, 20)
        Me.txtGD_RETUR.TabIndex = 65
        Me.txtGD_RETUR.TabStop = False
        Me.txtGD_RETUR.Visible = False
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl6.Location = New System.Drawing.Point(14, 75)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(41, 14)
        Me.LabelControl6.TabIndex = 33
        Me.LabelControl6.Text = "Barang "
        '
        'txtKodeRetur
        '
        Me.txtKodeRetur.EditValue = ""
        Me.txtKodeRetur.Location = New System.Drawing.Point(335, 95)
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
        'txtHarga
        '
        Me.txtHarga.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtHarga.Location = New System.Drawing.Point(111, 95)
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
        'txtKlpRetur
        '
        Me.txtKlpRetur.EditValue = ""
        Me.txtKlpRetur.Location = New System.Drawing.Point(296, 95)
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
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl4.Location = New System.Drawing.Point(14, 29)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(19, 14)
        Me.LabelControl4.TabIndex = 31
        Me.LabelControl4.Text = "SN "
        '
        'LabelControl25
        '
        Me.LabelControl25.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl25.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl25.Location = New System.Drawing.Point(101, 98)
        Me.LabelControl25.Name = "LabelControl25"
        Me.LabelControl25.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl25.TabIndex = 62
        Me.LabelControl25.Text = ":"
        '
        'LabelControl14
        '
        Me.LabelControl14.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl14.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl14.Location = New System.Drawing.Point(14, 98)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(35, 14)
        Me.LabelControl14.TabIndex = 59
        Me.LabelControl14.Text = "Harga "
        '
        'LabelControl24
        '
        Me.LabelControl24.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl24.Appearance.ForeColor = System.Drawing.Color.Black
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
        Me.LabelControl23.Location = New System.Drawing.Point(101, 29)
        Me.LabelControl23.Name = "LabelControl23"
        Me.LabelControl23.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl23.TabIndex = 60
        Me.LabelControl23.Text = ":"
        '
        'frmTerimaUangSupplierInput
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(509, 245)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.SimpleButton2)
        Me.Controls.Add(Me.SimpleButton1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Name = "frmTerimaUangSupplierInput"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Input :"
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.memoKerusakan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSNLama.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNoFaktur.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaBarang.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGD_RETUR.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKodeRetur.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHarga.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKlpRetur.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents memoKerusakan As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents txtSNLama As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNoFaktur As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaBarang As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtGD_RETUR As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtKodeRetur As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtHarga As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtKlpRetur As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl25 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl24 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl23 As DevExpress.XtraEditors.LabelControl
End Class
