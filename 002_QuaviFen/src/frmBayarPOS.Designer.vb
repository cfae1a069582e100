<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBayarPOS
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBayarPOS))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelCetak = New DevExpress.XtraEditors.GroupControl()
        Me.panelMedia = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton4 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton5 = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.panelSN = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton6 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton7 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton8 = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl22 = New DevExpress.XtraEditors.LabelControl()
        Me.txtPPnFaktur = New DevExpress.XtraEditors.SpinEdit()
        Me.txtDiskonFaktur = New DevExpress.XtraEditors.SpinEdit()
        Me.txtKembali = New DevExpress.XtraEditors.SpinEdit()
        Me.txtBayarKartu = New DevExpress.XtraEditors.SpinEdit()
        Me.txtBayarTunai = New DevExpress.XtraEditors.SpinEdit()
        Me.txtNilaiPPnFaktur = New DevExpress.XtraEditors.SpinEdit()
        Me.txtNilaiDiskonFaktur = New DevExpress.XtraEditors.SpinEdit()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl21 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl20 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNoKartu = New DevExpress.XtraEditors.TextEdit()
        Me.txtNamaBank = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl4 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.lblTerbilang = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.lblBayarTunai = New DevExpress.XtraEditors.LabelControl()
        Me.lblTotalFaktur = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.lblTotalAferPPn = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.lblTotalAfterDiskon = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton9 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton3 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.PanelCetak, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelCetak.SuspendLayout()
        CType(Me.panelMedia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelMedia.SuspendLayout()
        CType(Me.panelSN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelSN.SuspendLayout()
        CType(Me.txtPPnFaktur.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDiskonFaktur.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKembali.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBayarKartu.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBayarTunai.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNilaiPPnFaktur.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNilaiDiskonFaktur.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.txtNoKartu.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaBank.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl4.SuspendLayout()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.AutoSize = True
        Me.PanelControl1.Controls.Add(Me.PanelCetak)
        Me.PanelControl1.Controls.Add(Me.txtPPnFaktur)
        Me.PanelControl1.Controls.Add(Me.txtDiskonFaktur)
        Me.PanelControl1.Controls.Add(Me.txtKembali)
        Me.PanelControl1.Controls.Add(Me.txtBayarKartu)
        Me.PanelControl1.Controls.Add(Me.txtBayarTunai)
        Me.PanelControl1.Controls.Add(Me.txtNilaiPPnFaktur)
        Me.PanelControl1.Controls.Add(Me.txtNilaiDiskonFaktur)
        Me.PanelControl1.Controls.Add(Me.GroupControl1)
        Me.PanelControl1.Controls.Add(Me.txtNoKartu)
        Me.PanelControl1.Controls.Add(Me.txtNamaBank)
        Me.PanelControl1.Controls.Add(Me.LabelControl15)
        Me.PanelControl1.Controls.Add(Me.LabelControl14)
        Me.PanelControl1.Controls.Add(Me.LabelControl16)
        Me.PanelControl1.Controls.Add(Me.LabelControl12)
        Me.PanelControl1.Controls.Add(Me.LabelControl13)
        Me.PanelControl1.Controls.Add(Me.PanelControl4)
        Me.PanelControl1.Controls.Add(Me.lblTotalAferPPn)
        Me.PanelControl1.Controls.Add(Me.LabelControl4)
        Me.PanelControl1.Controls.Add(Me.LabelControl5)
        Me.PanelControl1.Controls.Add(Me.LabelControl6)
        Me.PanelControl1.Controls.Add(Me.lblTotalAfterDiskon)
        Me.PanelControl1.Controls.Add(Me.LabelControl2)
        Me.PanelControl1.Controls.Add(Me.LabelControl1)
        Me.PanelControl1.Controls.Add(Me.LabelControl10)
        Me.PanelControl1.Controls.Add(Me.PanelControl3)
        Me.PanelControl1.Controls.Add(Me.PanelControl2)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(423, 547)
        Me.PanelControl1.TabIndex = 2
        '
        'PanelCetak
        '
        Me.PanelCetak.Controls.Add(Me.panelMedia)
        Me.PanelCetak.Controls.Add(Me.panelSN)
        Me.PanelCetak.Location = New System.Drawing.Point(59, 206)
        Me.PanelCetak.Name = "PanelCetak"
        Me.PanelCetak.Size = New System.Drawing.Size(306, 102)
        Me.PanelCetak.TabIndex = 38
        Me.PanelCetak.Visible = False
        '
        'panelMedia
        '
        Me.panelMedia.Controls.Add(Me.SimpleButton4)
        Me.panelMedia.Controls.Add(Me.SimpleButton5)
        Me.panelMedia.Controls.Add(Me.LabelControl7)
        Me.panelMedia.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelMedia.Location = New System.Drawing.Point(2, 20)
        Me.panelMedia.Name = "panelMedia"
        Me.panelMedia.Size = New System.Drawing.Size(302, 80)
        Me.panelMedia.TabIndex = 3
        '
        'SimpleButton4
        '
        Me.SimpleButton4.ImageOptions.Image = CType(resources.GetObject("SimpleButton4.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton4.Location = New System.Drawing.Point(38, 35)
        Me.SimpleButton4.Name = "SimpleButton4"
        Me.SimpleButton4.Size = New System.Drawing.Size(113, 30)
        Me.SimpleButton4.TabIndex = 3
        Me.SimpleButton4.Text = "Cetak Slip"
        '
        'SimpleButton5
        '
        Me.SimpleButton5.ImageOptions.Image = CType(resources.GetObject("SimpleButton5.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton5.Location = New System.Drawing.Point(157, 35)
        Me.SimpleButton5.Name = "SimpleButton5"
        Me.SimpleButton5.Size = New System.Drawing.Size(113, 30)
        Me.SimpleButton5.TabIndex = 2
        Me.SimpleButton5.Text = "Tanpa Slip"
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl7.Appearance.Options.UseFont = True
        Me.LabelControl7.Appearance.Options.UseForeColor = True
        Me.LabelControl7.Location = New System.Drawing.Point(96, 11)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(118, 18)
        Me.LabelControl7.TabIndex = 1
        Me.LabelControl7.Text = "Media Pencetakan"
        '
        'panelSN
        '
        Me.panelSN.Controls.Add(Me.SimpleButton6)
        Me.panelSN.Controls.Add(Me.SimpleButton7)
        Me.panelSN.Controls.Add(Me.SimpleButton8)
        Me.panelSN.Controls.Add(Me.LabelControl22)
        Me.panelSN.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelSN.Location = New System.Drawing.Point(2, 20)
        Me.panelSN.Name = "panelSN"
        Me.panelSN.Size = New System.Drawing.Size(302, 80)
        Me.panelSN.TabIndex = 4
        '
        'SimpleButton6
        '
        Me.SimpleButton6.Location = New System.Drawing.Point(203, 29)
        Me.SimpleButton6.Name = "SimpleButton6"
        Me.SimpleButton6.Size = New System.Drawing.Size(84, 28)
        Me.SimpleButton6.TabIndex = 4
        Me.SimpleButton6.Text = "Blank"
        '
        'SimpleButton7
        '
        Me.SimpleButton7.Location = New System.Drawing.Point(113, 29)
        Me.SimpleButton7.Name = "SimpleButton7"
        Me.SimpleButton7.Size = New System.Drawing.Size(84, 28)
        Me.SimpleButton7.TabIndex = 3
        Me.SimpleButton7.Text = "Listing"
        '
        'SimpleButton8
        '
        Me.SimpleButton8.Location = New System.Drawing.Point(23, 30)
        Me.SimpleButton8.Name = "SimpleButton8"
        Me.SimpleButton8.Size = New System.Drawing.Size(84, 28)
        Me.SimpleButton8.TabIndex = 2
        Me.SimpleButton8.Text = "Standard"
        '
        'LabelControl22
        '
        Me.LabelControl22.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl22.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.LabelControl22.Appearance.Options.UseFont = True
        Me.LabelControl22.Appearance.Options.UseForeColor = True
        Me.LabelControl22.Location = New System.Drawing.Point(92, 5)
        Me.LabelControl22.Name = "LabelControl22"
        Me.LabelControl22.Size = New System.Drawing.Size(122, 18)
        Me.LabelControl22.TabIndex = 1
        Me.LabelControl22.Text = "Pencetakan S/N"
        '
        'txtPPnFaktur
        '
        Me.txtPPnFaktur.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtPPnFaktur.Location = New System.Drawing.Point(84, 99)
        Me.txtPPnFaktur.Name = "txtPPnFaktur"
        Me.txtPPnFaktur.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtPPnFaktur.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.txtPPnFaktur.Size = New System.Drawing.Size(45, 20)
        Me.txtPPnFaktur.TabIndex = 6
        '
        'txtDiskonFaktur
        '
        Me.txtDiskonFaktur.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtDiskonFaktur.Location = New System.Drawing.Point(84, 45)
        Me.txtDiskonFaktur.Name = "txtDiskonFaktur"
        Me.txtDiskonFaktur.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtDiskonFaktur.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.txtDiskonFaktur.Size = New System.Drawing.Size(45, 20)
        Me.txtDiskonFaktur.TabIndex = 4
        '
        'txtKembali
        '
        Me.txtKembali.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtKembali.Location = New System.Drawing.Point(251, 474)
        Me.txtKembali.Name = "txtKembali"
        Me.txtKembali.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKembali.Properties.Appearance.Options.UseFont = True
        Me.txtKembali.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtKembali.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtKembali.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.txtKembali.Properties.ReadOnly = True
        Me.txtKembali.Size = New System.Drawing.Size(165, 22)
        Me.txtKembali.TabIndex = 36
        Me.txtKembali.TabStop = False
        '
        'txtBayarKartu
        '
        Me.txtBayarKartu.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtBayarKartu.Location = New System.Drawing.Point(251, 402)
        Me.txtBayarKartu.Name = "txtBayarKartu"
        Me.txtBayarKartu.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBayarKartu.Properties.Appearance.Options.UseFont = True
        Me.txtBayarKartu.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtBayarKartu.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtBayarKartu.Size = New System.Drawing.Size(165, 22)
        Me.txtBayarKartu.TabIndex = 1
        '
        'txtBayarTunai
        '
        Me.txtBayarTunai.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtBayarTunai.Location = New System.Drawing.Point(252, 378)
        Me.txtBayarTunai.Name = "txtBayarTunai"
        Me.txtBayarTunai.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBayarTunai.Properties.Appearance.Options.UseFont = True
        Me.txtBayarTunai.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtBayarTunai.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtBayarTunai.Size = New System.Drawing.Size(164, 22)
        Me.txtBayarTunai.TabIndex = 0
        '
        'txtNilaiPPnFaktur
        '
        Me.txtNilaiPPnFaktur.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtNilaiPPnFaktur.Location = New System.Drawing.Point(151, 99)
        Me.txtNilaiPPnFaktur.Name = "txtNilaiPPnFaktur"
        Me.txtNilaiPPnFaktur.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtNilaiPPnFaktur.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtNilaiPPnFaktur.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.txtNilaiPPnFaktur.Properties.ReadOnly = True
        Me.txtNilaiPPnFaktur.Size = New System.Drawing.Size(266, 20)
        Me.txtNilaiPPnFaktur.TabIndex = 33
        Me.txtNilaiPPnFaktur.TabStop = False
        '
        'txtNilaiDiskonFaktur
        '
        Me.txtNilaiDiskonFaktur.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtNilaiDiskonFaktur.Location = New System.Drawing.Point(151, 45)
        Me.txtNilaiDiskonFaktur.Name = "txtNilaiDiskonFaktur"
        Me.txtNilaiDiskonFaktur.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtNilaiDiskonFaktur.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtNilaiDiskonFaktur.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.txtNilaiDiskonFaktur.Properties.ReadOnly = True
        Me.txtNilaiDiskonFaktur.Size = New System.Drawing.Size(266, 20)
        Me.txtNilaiDiskonFaktur.TabIndex = 5
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.LabelControl21)
        Me.GroupControl1.Controls.Add(Me.LabelControl20)
        Me.GroupControl1.Controls.Add(Me.LabelControl19)
        Me.GroupControl1.Controls.Add(Me.LabelControl18)
        Me.GroupControl1.Controls.Add(Me.LabelControl17)
        Me.GroupControl1.Location = New System.Drawing.Point(6, 378)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(146, 118)
        Me.GroupControl1.TabIndex = 31
        Me.GroupControl1.Text = "Info :"
        '
        'LabelControl21
        '
        Me.LabelControl21.Location = New System.Drawing.Point(11, 100)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Size = New System.Drawing.Size(106, 13)
        Me.LabelControl21.TabIndex = 27
        Me.LabelControl21.Text = "F12 - Bayar Cetak Slip"
        '
        'LabelControl20
        '
        Me.LabelControl20.Location = New System.Drawing.Point(11, 81)
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Size = New System.Drawing.Size(108, 13)
        Me.LabelControl20.TabIndex = 26
        Me.LabelControl20.Text = "F11 - Bayar Tanpa Slip"
        '
        'LabelControl19
        '
        Me.LabelControl19.Location = New System.Drawing.Point(11, 62)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(124, 13)
        Me.LabelControl19.TabIndex = 25
        Me.LabelControl19.Text = "F4 - Focus ke Bayar Tunai"
        '
        'LabelControl18
        '
        Me.LabelControl18.Location = New System.Drawing.Point(11, 43)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(85, 13)
        Me.LabelControl18.TabIndex = 24
        Me.LabelControl18.Text = "F3 - Focus ke PPn"
        '
        'LabelControl17
        '
        Me.LabelControl17.Location = New System.Drawing.Point(11, 24)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(127, 13)
        Me.LabelControl17.TabIndex = 23
        Me.LabelControl17.Text = "F2 - Focus ke Input Diskon"
        '
        'txtNoKartu
        '
        Me.txtNoKartu.Location = New System.Drawing.Point(251, 450)
        Me.txtNoKartu.Name = "txtNoKartu"
        Me.txtNoKartu.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNoKartu.Properties.Appearance.Options.UseFont = True
        Me.txtNoKartu.Size = New System.Drawing.Size(165, 22)
        Me.txtNoKartu.TabIndex = 3
        '
        'txtNamaBank
        '
        Me.txtNamaBank.Location = New System.Drawing.Point(251, 426)
        Me.txtNamaBank.Name = "txtNamaBank"
        Me.txtNamaBank.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaBank.Properties.Appearance.Options.UseFont = True
        Me.txtNamaBank.Size = New System.Drawing.Size(165, 22)
        Me.txtNamaBank.TabIndex = 2
        '
        'LabelControl15
        '
        Me.LabelControl15.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl15.Appearance.Options.UseFont = True
        Me.LabelControl15.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl15.Location = New System.Drawing.Point(159, 450)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(88, 20)
        Me.LabelControl15.TabIndex = 29
        Me.LabelControl15.Text = "No Kartu :"
        '
        'LabelControl14
        '
        Me.LabelControl14.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl14.Appearance.Options.UseFont = True
        Me.LabelControl14.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl14.Location = New System.Drawing.Point(159, 426)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(88, 20)
        Me.LabelControl14.TabIndex = 27
        Me.LabelControl14.Text = "Nama Bank :"
        '
        'LabelControl16
        '
        Me.LabelControl16.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl16.Appearance.Options.UseFont = True
        Me.LabelControl16.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl16.Location = New System.Drawing.Point(159, 477)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(88, 16)
        Me.LabelControl16.TabIndex = 28
        Me.LabelControl16.Text = "Kembali :"
        '
        'LabelControl12
        '
        Me.LabelControl12.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl12.Appearance.Options.UseFont = True
        Me.LabelControl12.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl12.Location = New System.Drawing.Point(159, 404)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(88, 16)
        Me.LabelControl12.TabIndex = 25
        Me.LabelControl12.Text = "Bayar Kartu :"
        '
        'LabelControl13
        '
        Me.LabelControl13.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl13.Appearance.Options.UseFont = True
        Me.LabelControl13.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl13.Location = New System.Drawing.Point(159, 380)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(88, 16)
        Me.LabelControl13.TabIndex = 22
        Me.LabelControl13.Text = "Bayar Tunai :"
        '
        'PanelControl4
        '
        Me.PanelControl4.Appearance.BackColor = System.Drawing.Color.CornflowerBlue
        Me.PanelControl4.Appearance.BackColor2 = System.Drawing.Color.White
        Me.PanelControl4.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal
        Me.PanelControl4.Appearance.Options.UseBackColor = True
        Me.PanelControl4.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.PanelControl4.Controls.Add(Me.LabelControl11)
        Me.PanelControl4.Controls.Add(Me.lblTerbilang)
        Me.PanelControl4.Controls.Add(Me.LabelControl8)
        Me.PanelControl4.Controls.Add(Me.lblBayarTunai)
        Me.PanelControl4.Controls.Add(Me.lblTotalFaktur)
        Me.PanelControl4.Controls.Add(Me.LabelControl3)
        Me.PanelControl4.Location = New System.Drawing.Point(6, 154)
        Me.PanelControl4.Name = "PanelControl4"
        Me.PanelControl4.Size = New System.Drawing.Size(411, 221)
        Me.PanelControl4.TabIndex = 21
        '
        'LabelControl11
        '
        Me.LabelControl11.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl11.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl11.Appearance.Options.UseFont = True
        Me.LabelControl11.Appearance.Options.UseForeColor = True
        Me.LabelControl11.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl11.Location = New System.Drawing.Point(6, 148)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(123, 26)
        Me.LabelControl11.TabIndex = 26
        Me.LabelControl11.Text = "Terbilang :"
        '
        'lblTerbilang
        '
        Me.lblTerbilang.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTerbilang.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblTerbilang.Appearance.Options.UseFont = True
        Me.lblTerbilang.Appearance.Options.UseForeColor = True
        Me.lblTerbilang.Appearance.Options.UseTextOptions = True
        Me.lblTerbilang.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.lblTerbilang.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblTerbilang.Location = New System.Drawing.Point(8, 171)
        Me.lblTerbilang.Name = "lblTerbilang"
        Me.lblTerbilang.Size = New System.Drawing.Size(395, 41)
        Me.lblTerbilang.TabIndex = 25
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl8.Appearance.Options.UseFont = True
        Me.LabelControl8.Appearance.Options.UseForeColor = True
        Me.LabelControl8.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl8.Location = New System.Drawing.Point(8, 84)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(123, 17)
        Me.LabelControl8.TabIndex = 24
        Me.LabelControl8.Text = "Bayar Tunai :"
        '
        'lblBayarTunai
        '
        Me.lblBayarTunai.Appearance.Font = New System.Drawing.Font("Tahoma", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBayarTunai.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblBayarTunai.Appearance.Options.UseFont = True
        Me.lblBayarTunai.Appearance.Options.UseForeColor = True
        Me.lblBayarTunai.Appearance.Options.UseTextOptions = True
        Me.lblBayarTunai.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblBayarTunai.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblBayarTunai.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.lblBayarTunai.Location = New System.Drawing.Point(5, 104)
        Me.lblBayarTunai.Name = "lblBayarTunai"
        Me.lblBayarTunai.Size = New System.Drawing.Size(396, 36)
        Me.lblBayarTunai.TabIndex = 22
        Me.lblBayarTunai.Text = "0.00"
        '
        'lblTotalFaktur
        '
        Me.lblTotalFaktur.Appearance.Font = New System.Drawing.Font("Tahoma", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalFaktur.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTotalFaktur.Appearance.Options.UseFont = True
        Me.lblTotalFaktur.Appearance.Options.UseForeColor = True
        Me.lblTotalFaktur.Appearance.Options.UseTextOptions = True
        Me.lblTotalFaktur.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblTotalFaktur.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblTotalFaktur.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.lblTotalFaktur.LineColor = System.Drawing.Color.Black
        Me.lblTotalFaktur.LineLocation = DevExpress.XtraEditors.LineLocation.Bottom
        Me.lblTotalFaktur.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.Horizontal
        Me.lblTotalFaktur.Location = New System.Drawing.Point(5, 29)
        Me.lblTotalFaktur.Name = "lblTotalFaktur"
        Me.lblTotalFaktur.Size = New System.Drawing.Size(396, 46)
        Me.lblTotalFaktur.TabIndex = 21
        Me.lblTotalFaktur.Text = "0.00"
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Appearance.Options.UseForeColor = True
        Me.LabelControl3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl3.Location = New System.Drawing.Point(6, 6)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(123, 17)
        Me.LabelControl3.TabIndex = 20
        Me.LabelControl3.Text = "Grand Total :"
        '
        'lblTotalAferPPn
        '
        Me.lblTotalAferPPn.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalAferPPn.Appearance.Options.UseFont = True
        Me.lblTotalAferPPn.Appearance.Options.UseTextOptions = True
        Me.lblTotalAferPPn.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblTotalAferPPn.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblTotalAferPPn.Location = New System.Drawing.Point(148, 128)
        Me.lblTotalAferPPn.Name = "lblTotalAferPPn"
        Me.lblTotalAferPPn.Size = New System.Drawing.Size(266, 13)
        Me.lblTotalAferPPn.TabIndex = 20
        '
        'LabelControl4
        '
        Me.LabelControl4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl4.Location = New System.Drawing.Point(6, 128)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(123, 13)
        Me.LabelControl4.TabIndex = 19
        Me.LabelControl4.Text = "Total Setelah PPn :"
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(134, 102)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(11, 13)
        Me.LabelControl5.TabIndex = 18
        Me.LabelControl5.Text = "%"
        '
        'LabelControl6
        '
        Me.LabelControl6.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl6.Location = New System.Drawing.Point(6, 102)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(72, 13)
        Me.LabelControl6.TabIndex = 15
        Me.LabelControl6.Text = "PPn :"
        '
        'lblTotalAfterDiskon
        '
        Me.lblTotalAfterDiskon.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalAfterDiskon.Appearance.Options.UseFont = True
        Me.lblTotalAfterDiskon.Appearance.Options.UseTextOptions = True
        Me.lblTotalAfterDiskon.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblTotalAfterDiskon.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblTotalAfterDiskon.Location = New System.Drawing.Point(148, 74)
        Me.lblTotalAfterDiskon.Name = "lblTotalAfterDiskon"
        Me.lblTotalAfterDiskon.Size = New System.Drawing.Size(266, 13)
        Me.lblTotalAfterDiskon.TabIndex = 13
        '
        'LabelControl2
        '
        Me.LabelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl2.Location = New System.Drawing.Point(6, 74)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(123, 13)
        Me.LabelControl2.TabIndex = 12
        Me.LabelControl2.Text = "Total Setelah Diskon :"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(134, 48)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(11, 13)
        Me.LabelControl1.TabIndex = 11
        Me.LabelControl1.Text = "%"
        '
        'LabelControl10
        '
        Me.LabelControl10.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl10.Location = New System.Drawing.Point(6, 48)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(72, 13)
        Me.LabelControl10.TabIndex = 7
        Me.LabelControl10.Text = "Diskon Faktur :"
        '
        'PanelControl3
        '
        Me.PanelControl3.Controls.Add(Me.SimpleButton9)
        Me.PanelControl3.Controls.Add(Me.SimpleButton3)
        Me.PanelControl3.Controls.Add(Me.SimpleButton2)
        Me.PanelControl3.Controls.Add(Me.SimpleButton1)
        Me.PanelControl3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl3.Location = New System.Drawing.Point(2, 499)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(419, 46)
        Me.PanelControl3.TabIndex = 1
        '
        'SimpleButton9
        '
        Me.SimpleButton9.AllowFocus = False
        Me.SimpleButton9.ImageOptions.Image = CType(resources.GetObject("SimpleButton9.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton9.Location = New System.Drawing.Point(233, 8)
        Me.SimpleButton9.Name = "SimpleButton9"
        Me.SimpleButton9.Size = New System.Drawing.Size(88, 29)
        Me.SimpleButton9.TabIndex = 3
        Me.SimpleButton9.TabStop = False
        Me.SimpleButton9.Text = "&Simpan"
        '
        'SimpleButton3
        '
        Me.SimpleButton3.AllowFocus = False
        Me.SimpleButton3.Location = New System.Drawing.Point(26, 10)
        Me.SimpleButton3.Name = "SimpleButton3"
        Me.SimpleButton3.Size = New System.Drawing.Size(88, 27)
        Me.SimpleButton3.TabIndex = 2
        Me.SimpleButton3.TabStop = False
        Me.SimpleButton3.Text = "&Tanpa Slip - F11"
        Me.SimpleButton3.Visible = False
        '
        'SimpleButton2
        '
        Me.SimpleButton2.AllowFocus = False
        Me.SimpleButton2.Location = New System.Drawing.Point(120, 10)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(88, 27)
        Me.SimpleButton2.TabIndex = 1
        Me.SimpleButton2.TabStop = False
        Me.SimpleButton2.Text = "&Cetak Clip - F12"
        Me.SimpleButton2.Visible = False
        '
        'SimpleButton1
        '
        Me.SimpleButton1.AllowFocus = False
        Me.SimpleButton1.ImageOptions.Image = CType(resources.GetObject("SimpleButton1.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton1.Location = New System.Drawing.Point(323, 8)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(88, 29)
        Me.SimpleButton1.TabIndex = 0
        Me.SimpleButton1.TabStop = False
        Me.SimpleButton1.Text = "&Cancel"
        '
        'PanelControl2
        '
        Me.PanelControl2.Appearance.BackColor = System.Drawing.Color.CornflowerBlue
        Me.PanelControl2.Appearance.BackColor2 = System.Drawing.Color.White
        Me.PanelControl2.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal
        Me.PanelControl2.Appearance.Options.UseBackColor = True
        Me.PanelControl2.Controls.Add(Me.LabelControl9)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl2.Location = New System.Drawing.Point(2, 2)
        Me.PanelControl2.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Flat
        Me.PanelControl2.LookAndFeel.UseDefaultLookAndFeel = False
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(419, 35)
        Me.PanelControl2.TabIndex = 0
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl9.Appearance.Options.UseFont = True
        Me.LabelControl9.Appearance.Options.UseForeColor = True
        Me.LabelControl9.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl9.Location = New System.Drawing.Point(10, 6)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(399, 22)
        Me.LabelControl9.TabIndex = 21
        Me.LabelControl9.Text = "Pembayaran"
        '
        'frmBayarPOS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(423, 547)
        Me.Controls.Add(Me.PanelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmBayarPOS"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.PanelCetak, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelCetak.ResumeLayout(False)
        CType(Me.panelMedia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelMedia.ResumeLayout(False)
        Me.panelMedia.PerformLayout()
        CType(Me.panelSN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelSN.ResumeLayout(False)
        Me.panelSN.PerformLayout()
        CType(Me.txtPPnFaktur.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDiskonFaktur.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKembali.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBayarKartu.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBayarTunai.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNilaiPPnFaktur.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNilaiDiskonFaktur.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.txtNoKartu.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaBank.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl4.ResumeLayout(False)
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelCetak As DevExpress.XtraEditors.GroupControl
    Friend WithEvents panelMedia As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SimpleButton4 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton5 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents panelSN As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SimpleButton6 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton7 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton8 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl22 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtPPnFaktur As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtDiskonFaktur As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtKembali As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtBayarKartu As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtBayarTunai As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtNilaiPPnFaktur As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtNilaiDiskonFaktur As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl21 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl20 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl19 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl18 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl17 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNoKartu As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtNamaBank As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl4 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblTerbilang As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblBayarTunai As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblTotalFaktur As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblTotalAferPPn As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblTotalAfterDiskon As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SimpleButton3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SimpleButton9 As DevExpress.XtraEditors.SimpleButton
End Class
