<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPOS2Bayar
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPOS2Bayar))
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.cmdBayar = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureEdit2 = New DevExpress.XtraEditors.PictureEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNama = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.txtAL1 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.txtAL2 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.txtTelp = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.txtTotalInv = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.txtTotalBayar = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.txtKembalian = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.txtInv = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl()
        Me.txtDiscNilai = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl20 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl21 = New DevExpress.XtraEditors.LabelControl()
        Me.txtPPnNilai = New DevExpress.XtraEditors.SpinEdit()
        Me.txtDiscPersen = New DevExpress.XtraEditors.SpinEdit()
        Me.txtPPnPersen = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl22 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl23 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl24 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl25 = New DevExpress.XtraEditors.LabelControl()
        Me.txtSubTotal = New DevExpress.XtraEditors.SpinEdit()
        CType(Me.PictureEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNama.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAL1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAL2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTelp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotalInv.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotalBayar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKembalian.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInv.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDiscNilai.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPPnNilai.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDiscPersen.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPPnPersen.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSubTotal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelControl1
        '
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl1.LineLocation = DevExpress.XtraEditors.LineLocation.Top
        Me.LabelControl1.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.Horizontal
        Me.LabelControl1.LineStyle = System.Drawing.Drawing2D.DashStyle.Custom
        Me.LabelControl1.LineVisible = True
        Me.LabelControl1.Location = New System.Drawing.Point(0, 407)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.ShowLineShadow = False
        Me.LabelControl1.Size = New System.Drawing.Size(382, 11)
        Me.LabelControl1.TabIndex = 1
        '
        'cmdBayar
        '
        Me.cmdBayar.ImageOptions.Image = CType(resources.GetObject("cmdBayar.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdBayar.Location = New System.Drawing.Point(193, 424)
        Me.cmdBayar.Name = "cmdBayar"
        Me.cmdBayar.Size = New System.Drawing.Size(89, 37)
        Me.cmdBayar.TabIndex = 9
        Me.cmdBayar.Text = "Bayar"
        '
        'cmdCancel
        '
        Me.cmdCancel.ImageOptions.Image = CType(resources.GetObject("cmdCancel.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdCancel.Location = New System.Drawing.Point(285, 424)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(90, 37)
        Me.cmdCancel.TabIndex = 10
        Me.cmdCancel.Text = "Cancel"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(44, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(331, 30)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "Form Pembayaran POS"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureEdit2
        '
        Me.PictureEdit2.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureEdit2.EditValue = CType(resources.GetObject("PictureEdit2.EditValue"), Object)
        Me.PictureEdit2.Location = New System.Drawing.Point(6, 5)
        Me.PictureEdit2.Name = "PictureEdit2"
        Me.PictureEdit2.Properties.AllowFocused = False
        Me.PictureEdit2.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit2.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit2.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit2.Properties.NullText = " "
        Me.PictureEdit2.Properties.ShowMenu = False
        Me.PictureEdit2.Properties.ZoomAccelerationFactor = 1.0R
        Me.PictureEdit2.Size = New System.Drawing.Size(36, 38)
        Me.PictureEdit2.TabIndex = 22
        '
        'LabelControl2
        '
        Me.LabelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl2.LineLocation = DevExpress.XtraEditors.LineLocation.Top
        Me.LabelControl2.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.Horizontal
        Me.LabelControl2.LineStyle = System.Drawing.Drawing2D.DashStyle.Custom
        Me.LabelControl2.LineVisible = True
        Me.LabelControl2.Location = New System.Drawing.Point(1, 42)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.ShowLineShadow = False
        Me.LabelControl2.Size = New System.Drawing.Size(382, 11)
        Me.LabelControl2.TabIndex = 107
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Location = New System.Drawing.Point(13, 94)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(33, 16)
        Me.LabelControl3.TabIndex = 108
        Me.LabelControl3.Text = "Nama"
        '
        'txtNama
        '
        Me.txtNama.Location = New System.Drawing.Point(102, 91)
        Me.txtNama.Name = "txtNama"
        Me.txtNama.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNama.Properties.Appearance.Options.UseFont = True
        Me.txtNama.Properties.MaxLength = 50
        Me.txtNama.Size = New System.Drawing.Size(273, 22)
        Me.txtNama.TabIndex = 0
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Location = New System.Drawing.Point(92, 94)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(5, 16)
        Me.LabelControl4.TabIndex = 110
        Me.LabelControl4.Text = ":"
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Location = New System.Drawing.Point(92, 119)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(5, 16)
        Me.LabelControl5.TabIndex = 113
        Me.LabelControl5.Text = ":"
        '
        'txtAL1
        '
        Me.txtAL1.Location = New System.Drawing.Point(102, 116)
        Me.txtAL1.Name = "txtAL1"
        Me.txtAL1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAL1.Properties.Appearance.Options.UseFont = True
        Me.txtAL1.Properties.MaxLength = 50
        Me.txtAL1.Size = New System.Drawing.Size(273, 22)
        Me.txtAL1.TabIndex = 1
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.Location = New System.Drawing.Point(13, 119)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(40, 16)
        Me.LabelControl6.TabIndex = 111
        Me.LabelControl6.Text = "Alamat"
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.Options.UseFont = True
        Me.LabelControl7.Location = New System.Drawing.Point(92, 144)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(5, 16)
        Me.LabelControl7.TabIndex = 116
        Me.LabelControl7.Text = ":"
        '
        'txtAL2
        '
        Me.txtAL2.Location = New System.Drawing.Point(102, 141)
        Me.txtAL2.Name = "txtAL2"
        Me.txtAL2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAL2.Properties.Appearance.Options.UseFont = True
        Me.txtAL2.Properties.MaxLength = 50
        Me.txtAL2.Size = New System.Drawing.Size(273, 22)
        Me.txtAL2.TabIndex = 2
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.Appearance.Options.UseFont = True
        Me.LabelControl9.Location = New System.Drawing.Point(92, 169)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(5, 16)
        Me.LabelControl9.TabIndex = 119
        Me.LabelControl9.Text = ":"
        '
        'txtTelp
        '
        Me.txtTelp.Location = New System.Drawing.Point(102, 166)
        Me.txtTelp.Name = "txtTelp"
        Me.txtTelp.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTelp.Properties.Appearance.Options.UseFont = True
        Me.txtTelp.Properties.MaxLength = 50
        Me.txtTelp.Size = New System.Drawing.Size(273, 22)
        Me.txtTelp.TabIndex = 3
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl10.Appearance.Options.UseFont = True
        Me.LabelControl10.Location = New System.Drawing.Point(13, 169)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(49, 16)
        Me.LabelControl10.TabIndex = 117
        Me.LabelControl10.Text = "Telp./HP"
        '
        'txtTotalInv
        '
        Me.txtTotalInv.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTotalInv.Location = New System.Drawing.Point(102, 303)
        Me.txtTotalInv.Name = "txtTotalInv"
        Me.txtTotalInv.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalInv.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtTotalInv.Properties.Appearance.Options.UseFont = True
        Me.txtTotalInv.Properties.Appearance.Options.UseForeColor = True
        Me.txtTotalInv.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtTotalInv.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtTotalInv.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtTotalInv.Properties.MaxLength = 20
        Me.txtTotalInv.Properties.NullText = "0"
        Me.txtTotalInv.Properties.ReadOnly = True
        Me.txtTotalInv.Size = New System.Drawing.Size(273, 26)
        Me.txtTotalInv.TabIndex = 4
        Me.txtTotalInv.TabStop = False
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Appearance.Options.UseFont = True
        Me.LabelControl8.Location = New System.Drawing.Point(92, 205)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(5, 16)
        Me.LabelControl8.TabIndex = 122
        Me.LabelControl8.Text = ":"
        '
        'LabelControl11
        '
        Me.LabelControl11.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl11.Appearance.Options.UseFont = True
        Me.LabelControl11.Location = New System.Drawing.Point(13, 205)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(55, 16)
        Me.LabelControl11.TabIndex = 121
        Me.LabelControl11.Text = "Sub Total"
        '
        'LabelControl12
        '
        Me.LabelControl12.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl12.Appearance.Options.UseFont = True
        Me.LabelControl12.Location = New System.Drawing.Point(92, 335)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(5, 16)
        Me.LabelControl12.TabIndex = 125
        Me.LabelControl12.Text = ":"
        '
        'LabelControl13
        '
        Me.LabelControl13.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl13.Appearance.Options.UseFont = True
        Me.LabelControl13.Location = New System.Drawing.Point(13, 335)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(65, 16)
        Me.LabelControl13.TabIndex = 124
        Me.LabelControl13.Text = "Total Bayar"
        '
        'txtTotalBayar
        '
        Me.txtTotalBayar.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTotalBayar.Location = New System.Drawing.Point(102, 332)
        Me.txtTotalBayar.Name = "txtTotalBayar"
        Me.txtTotalBayar.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalBayar.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtTotalBayar.Properties.Appearance.Options.UseFont = True
        Me.txtTotalBayar.Properties.Appearance.Options.UseForeColor = True
        Me.txtTotalBayar.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtTotalBayar.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtTotalBayar.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtTotalBayar.Properties.MaxLength = 20
        Me.txtTotalBayar.Properties.NullText = "0"
        Me.txtTotalBayar.Size = New System.Drawing.Size(273, 26)
        Me.txtTotalBayar.TabIndex = 7
        '
        'LabelControl14
        '
        Me.LabelControl14.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl14.Appearance.Options.UseFont = True
        Me.LabelControl14.Location = New System.Drawing.Point(92, 364)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(5, 16)
        Me.LabelControl14.TabIndex = 128
        Me.LabelControl14.Text = ":"
        '
        'LabelControl15
        '
        Me.LabelControl15.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl15.Appearance.Options.UseFont = True
        Me.LabelControl15.Location = New System.Drawing.Point(13, 364)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(59, 16)
        Me.LabelControl15.TabIndex = 127
        Me.LabelControl15.Text = "Kembalian"
        '
        'txtKembalian
        '
        Me.txtKembalian.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtKembalian.Location = New System.Drawing.Point(102, 361)
        Me.txtKembalian.Name = "txtKembalian"
        Me.txtKembalian.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKembalian.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtKembalian.Properties.Appearance.Options.UseFont = True
        Me.txtKembalian.Properties.Appearance.Options.UseForeColor = True
        Me.txtKembalian.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtKembalian.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtKembalian.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtKembalian.Properties.MaxLength = 20
        Me.txtKembalian.Properties.NullText = "0"
        Me.txtKembalian.Properties.ReadOnly = True
        Me.txtKembalian.Size = New System.Drawing.Size(273, 40)
        Me.txtKembalian.TabIndex = 126
        Me.txtKembalian.TabStop = False
        '
        'LabelControl16
        '
        Me.LabelControl16.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl16.Appearance.Options.UseFont = True
        Me.LabelControl16.Location = New System.Drawing.Point(92, 65)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(5, 16)
        Me.LabelControl16.TabIndex = 131
        Me.LabelControl16.Text = ":"
        '
        'txtInv
        '
        Me.txtInv.Location = New System.Drawing.Point(102, 62)
        Me.txtInv.Name = "txtInv"
        Me.txtInv.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInv.Properties.Appearance.Options.UseFont = True
        Me.txtInv.Properties.MaxLength = 50
        Me.txtInv.Properties.ReadOnly = True
        Me.txtInv.Size = New System.Drawing.Size(273, 26)
        Me.txtInv.TabIndex = 130
        Me.txtInv.TabStop = False
        '
        'LabelControl17
        '
        Me.LabelControl17.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl17.Appearance.Options.UseFont = True
        Me.LabelControl17.Location = New System.Drawing.Point(13, 65)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(63, 16)
        Me.LabelControl17.TabIndex = 129
        Me.LabelControl17.Text = "No. Invoice"
        '
        'LabelControl18
        '
        Me.LabelControl18.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl18.Appearance.Options.UseFont = True
        Me.LabelControl18.Location = New System.Drawing.Point(92, 248)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(5, 16)
        Me.LabelControl18.TabIndex = 134
        Me.LabelControl18.Text = ":"
        '
        'LabelControl19
        '
        Me.LabelControl19.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl19.Appearance.Options.UseFont = True
        Me.LabelControl19.Location = New System.Drawing.Point(13, 248)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(27, 16)
        Me.LabelControl19.TabIndex = 133
        Me.LabelControl19.Text = "Disc."
        '
        'txtDiscNilai
        '
        Me.txtDiscNilai.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtDiscNilai.Location = New System.Drawing.Point(170, 245)
        Me.txtDiscNilai.Name = "txtDiscNilai"
        Me.txtDiscNilai.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiscNilai.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtDiscNilai.Properties.Appearance.Options.UseFont = True
        Me.txtDiscNilai.Properties.Appearance.Options.UseForeColor = True
        Me.txtDiscNilai.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtDiscNilai.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtDiscNilai.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtDiscNilai.Properties.MaxLength = 20
        Me.txtDiscNilai.Properties.NullText = "0"
        Me.txtDiscNilai.Properties.ReadOnly = True
        Me.txtDiscNilai.Size = New System.Drawing.Size(205, 26)
        Me.txtDiscNilai.TabIndex = 5
        '
        'LabelControl20
        '
        Me.LabelControl20.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl20.Appearance.Options.UseFont = True
        Me.LabelControl20.Location = New System.Drawing.Point(92, 277)
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Size = New System.Drawing.Size(5, 16)
        Me.LabelControl20.TabIndex = 137
        Me.LabelControl20.Text = ":"
        '
        'LabelControl21
        '
        Me.LabelControl21.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl21.Appearance.Options.UseFont = True
        Me.LabelControl21.Location = New System.Drawing.Point(13, 277)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Size = New System.Drawing.Size(21, 16)
        Me.LabelControl21.TabIndex = 136
        Me.LabelControl21.Text = "PPn"
        '
        'txtPPnNilai
        '
        Me.txtPPnNilai.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtPPnNilai.Location = New System.Drawing.Point(170, 274)
        Me.txtPPnNilai.Name = "txtPPnNilai"
        Me.txtPPnNilai.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPPnNilai.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtPPnNilai.Properties.Appearance.Options.UseFont = True
        Me.txtPPnNilai.Properties.Appearance.Options.UseForeColor = True
        Me.txtPPnNilai.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtPPnNilai.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtPPnNilai.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtPPnNilai.Properties.MaxLength = 20
        Me.txtPPnNilai.Properties.NullText = "0"
        Me.txtPPnNilai.Properties.ReadOnly = True
        Me.txtPPnNilai.Size = New System.Drawing.Size(205, 26)
        Me.txtPPnNilai.TabIndex = 6
        '
        'txtDiscPersen
        '
        Me.txtDiscPersen.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtDiscPersen.Location = New System.Drawing.Point(102, 245)
        Me.txtDiscPersen.Name = "txtDiscPersen"
        Me.txtDiscPersen.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiscPersen.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtDiscPersen.Properties.Appearance.Options.UseFont = True
        Me.txtDiscPersen.Properties.Appearance.Options.UseForeColor = True
        Me.txtDiscPersen.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtDiscPersen.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtDiscPersen.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtDiscPersen.Properties.MaxLength = 20
        Me.txtDiscPersen.Properties.NullText = "0"
        Me.txtDiscPersen.Size = New System.Drawing.Size(44, 26)
        Me.txtDiscPersen.TabIndex = 4
        '
        'txtPPnPersen
        '
        Me.txtPPnPersen.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtPPnPersen.Location = New System.Drawing.Point(102, 274)
        Me.txtPPnPersen.Name = "txtPPnPersen"
        Me.txtPPnPersen.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPPnPersen.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtPPnPersen.Properties.Appearance.Options.UseFont = True
        Me.txtPPnPersen.Properties.Appearance.Options.UseForeColor = True
        Me.txtPPnPersen.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtPPnPersen.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtPPnPersen.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtPPnPersen.Properties.MaxLength = 20
        Me.txtPPnPersen.Properties.NullText = "0"
        Me.txtPPnPersen.Size = New System.Drawing.Size(44, 26)
        Me.txtPPnPersen.TabIndex = 6
        '
        'LabelControl22
        '
        Me.LabelControl22.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl22.Appearance.Options.UseFont = True
        Me.LabelControl22.Location = New System.Drawing.Point(150, 248)
        Me.LabelControl22.Name = "LabelControl22"
        Me.LabelControl22.Size = New System.Drawing.Size(12, 16)
        Me.LabelControl22.TabIndex = 140
        Me.LabelControl22.Text = "%"
        '
        'LabelControl23
        '
        Me.LabelControl23.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl23.Appearance.Options.UseFont = True
        Me.LabelControl23.Location = New System.Drawing.Point(150, 277)
        Me.LabelControl23.Name = "LabelControl23"
        Me.LabelControl23.Size = New System.Drawing.Size(12, 16)
        Me.LabelControl23.TabIndex = 141
        Me.LabelControl23.Text = "%"
        '
        'LabelControl24
        '
        Me.LabelControl24.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl24.Appearance.Options.UseFont = True
        Me.LabelControl24.Location = New System.Drawing.Point(92, 306)
        Me.LabelControl24.Name = "LabelControl24"
        Me.LabelControl24.Size = New System.Drawing.Size(5, 16)
        Me.LabelControl24.TabIndex = 144
        Me.LabelControl24.Text = ":"
        '
        'LabelControl25
        '
        Me.LabelControl25.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl25.Appearance.Options.UseFont = True
        Me.LabelControl25.Location = New System.Drawing.Point(13, 306)
        Me.LabelControl25.Name = "LabelControl25"
        Me.LabelControl25.Size = New System.Drawing.Size(73, 16)
        Me.LabelControl25.TabIndex = 143
        Me.LabelControl25.Text = "Total Invoice"
        '
        'txtSubTotal
        '
        Me.txtSubTotal.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtSubTotal.Location = New System.Drawing.Point(102, 202)
        Me.txtSubTotal.Name = "txtSubTotal"
        Me.txtSubTotal.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSubTotal.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtSubTotal.Properties.Appearance.Options.UseFont = True
        Me.txtSubTotal.Properties.Appearance.Options.UseForeColor = True
        Me.txtSubTotal.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtSubTotal.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtSubTotal.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtSubTotal.Properties.MaxLength = 20
        Me.txtSubTotal.Properties.NullText = "0"
        Me.txtSubTotal.Properties.ReadOnly = True
        Me.txtSubTotal.Size = New System.Drawing.Size(273, 40)
        Me.txtSubTotal.TabIndex = 142
        Me.txtSubTotal.TabStop = False
        '
        'frmPOS2Bayar
        '
        Me.Appearance.BackColor = System.Drawing.Color.Gainsboro
        Me.Appearance.Options.UseBackColor = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(387, 470)
        Me.ControlBox = False
        Me.Controls.Add(Me.LabelControl24)
        Me.Controls.Add(Me.LabelControl25)
        Me.Controls.Add(Me.txtSubTotal)
        Me.Controls.Add(Me.LabelControl23)
        Me.Controls.Add(Me.LabelControl22)
        Me.Controls.Add(Me.txtPPnPersen)
        Me.Controls.Add(Me.txtDiscPersen)
        Me.Controls.Add(Me.LabelControl20)
        Me.Controls.Add(Me.LabelControl21)
        Me.Controls.Add(Me.txtPPnNilai)
        Me.Controls.Add(Me.LabelControl18)
        Me.Controls.Add(Me.LabelControl19)
        Me.Controls.Add(Me.txtDiscNilai)
        Me.Controls.Add(Me.LabelControl16)
        Me.Controls.Add(Me.txtInv)
        Me.Controls.Add(Me.LabelControl17)
        Me.Controls.Add(Me.LabelControl14)
        Me.Controls.Add(Me.LabelControl15)
        Me.Controls.Add(Me.txtKembalian)
        Me.Controls.Add(Me.LabelControl12)
        Me.Controls.Add(Me.LabelControl13)
        Me.Controls.Add(Me.txtTotalBayar)
        Me.Controls.Add(Me.LabelControl8)
        Me.Controls.Add(Me.LabelControl11)
        Me.Controls.Add(Me.txtTotalInv)
        Me.Controls.Add(Me.LabelControl9)
        Me.Controls.Add(Me.txtTelp)
        Me.Controls.Add(Me.LabelControl10)
        Me.Controls.Add(Me.LabelControl7)
        Me.Controls.Add(Me.txtAL2)
        Me.Controls.Add(Me.LabelControl5)
        Me.Controls.Add(Me.txtAL1)
        Me.Controls.Add(Me.LabelControl6)
        Me.Controls.Add(Me.LabelControl4)
        Me.Controls.Add(Me.txtNama)
        Me.Controls.Add(Me.LabelControl3)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureEdit2)
        Me.Controls.Add(Me.cmdBayar)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.cmdCancel)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPOS2Bayar"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.PictureEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNama.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAL1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAL2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTelp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotalInv.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotalBayar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKembalian.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInv.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDiscNilai.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPPnNilai.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDiscPersen.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPPnPersen.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSubTotal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cmdCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdBayar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureEdit2 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNama As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtAL1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtAL2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtTelp As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtTotalInv As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtTotalBayar As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtKembalian As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtInv As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl17 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl18 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl19 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtDiscNilai As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl20 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl21 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtPPnNilai As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtDiscPersen As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtPPnPersen As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl22 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl23 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl24 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl25 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtSubTotal As DevExpress.XtraEditors.SpinEdit
End Class
