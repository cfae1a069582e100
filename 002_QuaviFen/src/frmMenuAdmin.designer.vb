<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenuAdmin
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMenuAdmin))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton4 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton5 = New DevExpress.XtraEditors.SimpleButton()
        Me.panelMenus = New DevExpress.XtraEditors.PanelControl()
        Me.RadioGroup1 = New DevExpress.XtraEditors.RadioGroup()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.lblNamaBarang = New DevExpress.XtraEditors.TextEdit()
        Me.txtSN = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.panelMenus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelMenus.SuspendLayout()
        CType(Me.RadioGroup1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.lblNamaBarang.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSN.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.SimpleButton4)
        Me.PanelControl1.Controls.Add(Me.SimpleButton5)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl1.Location = New System.Drawing.Point(0, 365)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(759, 50)
        Me.PanelControl1.TabIndex = 0
        '
        'SimpleButton4
        '
        Me.SimpleButton4.ImageOptions.Image = CType(resources.GetObject("SimpleButton4.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton4.Location = New System.Drawing.Point(146, 5)
        Me.SimpleButton4.Name = "SimpleButton4"
        Me.SimpleButton4.Size = New System.Drawing.Size(92, 40)
        Me.SimpleButton4.TabIndex = 0
        Me.SimpleButton4.Text = "Close"
        '
        'SimpleButton5
        '
        Me.SimpleButton5.ImageOptions.Image = CType(resources.GetObject("SimpleButton5.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton5.Location = New System.Drawing.Point(5, 5)
        Me.SimpleButton5.Name = "SimpleButton5"
        Me.SimpleButton5.Size = New System.Drawing.Size(139, 40)
        Me.SimpleButton5.TabIndex = 3
        Me.SimpleButton5.Text = "Run The Processes"
        '
        'panelMenus
        '
        Me.panelMenus.Controls.Add(Me.RadioGroup1)
        Me.panelMenus.Location = New System.Drawing.Point(12, 12)
        Me.panelMenus.Name = "panelMenus"
        Me.panelMenus.Size = New System.Drawing.Size(434, 170)
        Me.panelMenus.TabIndex = 3
        '
        'RadioGroup1
        '
        Me.RadioGroup1.EditValue = CType(0S, Short)
        Me.RadioGroup1.Location = New System.Drawing.Point(9, 0)
        Me.RadioGroup1.Name = "RadioGroup1"
        Me.RadioGroup1.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.RadioGroup1.Properties.Appearance.Options.UseBackColor = True
        Me.RadioGroup1.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.RadioGroup1.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(0S, Short), "1. Hitung Ulang HPP Harga Nol di Lap. Persediaan Akhir Karena Transfer Gudang."), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(1S, Short), "2. Hitung Ulang Harga Modal Retur Jual di Lap. Persediaan Akhir"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(2S, Short), "3. Hitung Ulang Semua Stock IMEI dengan Harga Nol"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(3S, Short), "4. Fix Imei di Ganti Service Pelanggan"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(4S, Short), "5. Hitung Ulang HPP Status SN"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(5S, Short), "6. Hitung Ulang HPP Persediaan Akhir"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(6S, Short), "7. Fix Imei dari Imei di Lap. Persediaan Akhir")})
        Me.RadioGroup1.Size = New System.Drawing.Size(423, 172)
        Me.RadioGroup1.TabIndex = 0
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.lblNamaBarang)
        Me.PanelControl2.Controls.Add(Me.txtSN)
        Me.PanelControl2.Controls.Add(Me.LabelControl9)
        Me.PanelControl2.Location = New System.Drawing.Point(12, 188)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(434, 56)
        Me.PanelControl2.TabIndex = 4
        '
        'lblNamaBarang
        '
        Me.lblNamaBarang.Location = New System.Drawing.Point(53, 29)
        Me.lblNamaBarang.Name = "lblNamaBarang"
        Me.lblNamaBarang.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNamaBarang.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblNamaBarang.Properties.Appearance.Options.UseFont = True
        Me.lblNamaBarang.Properties.Appearance.Options.UseForeColor = True
        Me.lblNamaBarang.Properties.ReadOnly = True
        Me.lblNamaBarang.Size = New System.Drawing.Size(372, 20)
        Me.lblNamaBarang.TabIndex = 71
        '
        'txtSN
        '
        Me.txtSN.EditValue = ""
        Me.txtSN.Location = New System.Drawing.Point(53, 7)
        Me.txtSN.Name = "txtSN"
        Me.txtSN.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSN.Properties.Appearance.Options.UseFont = True
        Me.txtSN.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtSN.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSN.Properties.MaxLength = 20
        Me.txtSN.Size = New System.Drawing.Size(189, 20)
        Me.txtSN.TabIndex = 28
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl9.Appearance.Options.UseFont = True
        Me.LabelControl9.Appearance.Options.UseForeColor = True
        Me.LabelControl9.Location = New System.Drawing.Point(14, 9)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(32, 14)
        Me.LabelControl9.TabIndex = 29
        Me.LabelControl9.Text = "IMEI :"
        '
        'frmMenuAdmin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(759, 415)
        Me.Controls.Add(Me.PanelControl2)
        Me.Controls.Add(Me.panelMenus)
        Me.Controls.Add(Me.PanelControl1)
        Me.KeyPreview = True
        Me.Name = "frmMenuAdmin"
        Me.Text = "2222"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.panelMenus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelMenus.ResumeLayout(False)
        CType(Me.RadioGroup1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.PanelControl2.PerformLayout()
        CType(Me.lblNamaBarang.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSN.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents panelMenus As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SimpleButton4 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents RadioGroup1 As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents SimpleButton5 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents txtSN As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblNamaBarang As DevExpress.XtraEditors.TextEdit
End Class
