<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLapRekapLogistik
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
        Me.CheckEdit33 = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.CheckEdit32 = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.CheckEdit31 = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.CheckEdit30 = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.CheckEdit24 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit1 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit2 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit3 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit4 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit23 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit22 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit15 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit21 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit14 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit13 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit12 = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl22 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.CheckEdit0 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit27 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit9 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit18 = New DevExpress.XtraEditors.CheckEdit()
        Me.txtNamaKel = New DevExpress.XtraEditors.TextEdit()
        Me.dtTgl_d = New DevExpress.XtraEditors.DateEdit()
        Me.txtFaktur_s = New DevExpress.XtraEditors.ButtonEdit()
        Me.dtTgl_s = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaBarang = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.txtKodeBarang = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.txtKlpBarang = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtFaktur_d = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaPelanggan_s = New DevExpress.XtraEditors.TextEdit()
        Me.txtNamaPelanggan_d = New DevExpress.XtraEditors.TextEdit()
        Me.txtPelanggan_d = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.txtPelanggan_s = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.CheckEdit33.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit32.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit31.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit30.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit24.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit23.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit22.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit15.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit21.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit14.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit13.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit12.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit0.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit27.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit9.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit18.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaKel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl_d.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl_d.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFaktur_s.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl_s.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl_s.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaBarang.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKodeBarang.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKlpBarang.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFaktur_d.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaPelanggan_s.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaPelanggan_d.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPelanggan_d.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPelanggan_s.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.PanelControl2)
        Me.GroupControl1.Controls.Add(Me.PanelControl1)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(1130, 610)
        Me.GroupControl1.TabIndex = 1
        Me.GroupControl1.Text = "Laporan Rekap Logistik"
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.CheckEdit33)
        Me.PanelControl2.Controls.Add(Me.LabelControl10)
        Me.PanelControl2.Controls.Add(Me.CheckEdit32)
        Me.PanelControl2.Controls.Add(Me.LabelControl11)
        Me.PanelControl2.Controls.Add(Me.CheckEdit31)
        Me.PanelControl2.Controls.Add(Me.LabelControl12)
        Me.PanelControl2.Controls.Add(Me.CheckEdit30)
        Me.PanelControl2.Controls.Add(Me.LabelControl14)
        Me.PanelControl2.Controls.Add(Me.CheckEdit24)
        Me.PanelControl2.Controls.Add(Me.CheckEdit1)
        Me.PanelControl2.Controls.Add(Me.CheckEdit2)
        Me.PanelControl2.Controls.Add(Me.CheckEdit3)
        Me.PanelControl2.Controls.Add(Me.CheckEdit4)
        Me.PanelControl2.Controls.Add(Me.CheckEdit23)
        Me.PanelControl2.Controls.Add(Me.CheckEdit22)
        Me.PanelControl2.Controls.Add(Me.CheckEdit15)
        Me.PanelControl2.Controls.Add(Me.CheckEdit21)
        Me.PanelControl2.Controls.Add(Me.CheckEdit14)
        Me.PanelControl2.Controls.Add(Me.CheckEdit13)
        Me.PanelControl2.Controls.Add(Me.CheckEdit12)
        Me.PanelControl2.Controls.Add(Me.LabelControl22)
        Me.PanelControl2.Controls.Add(Me.LabelControl8)
        Me.PanelControl2.Controls.Add(Me.CheckEdit0)
        Me.PanelControl2.Controls.Add(Me.CheckEdit27)
        Me.PanelControl2.Controls.Add(Me.CheckEdit9)
        Me.PanelControl2.Controls.Add(Me.CheckEdit18)
        Me.PanelControl2.Controls.Add(Me.txtNamaKel)
        Me.PanelControl2.Controls.Add(Me.dtTgl_d)
        Me.PanelControl2.Controls.Add(Me.txtFaktur_s)
        Me.PanelControl2.Controls.Add(Me.dtTgl_s)
        Me.PanelControl2.Controls.Add(Me.LabelControl6)
        Me.PanelControl2.Controls.Add(Me.LabelControl5)
        Me.PanelControl2.Controls.Add(Me.txtNamaBarang)
        Me.PanelControl2.Controls.Add(Me.LabelControl16)
        Me.PanelControl2.Controls.Add(Me.txtKodeBarang)
        Me.PanelControl2.Controls.Add(Me.LabelControl17)
        Me.PanelControl2.Controls.Add(Me.txtKlpBarang)
        Me.PanelControl2.Controls.Add(Me.txtFaktur_d)
        Me.PanelControl2.Controls.Add(Me.LabelControl1)
        Me.PanelControl2.Controls.Add(Me.LabelControl2)
        Me.PanelControl2.Controls.Add(Me.txtNamaPelanggan_s)
        Me.PanelControl2.Controls.Add(Me.txtNamaPelanggan_d)
        Me.PanelControl2.Controls.Add(Me.txtPelanggan_d)
        Me.PanelControl2.Controls.Add(Me.LabelControl4)
        Me.PanelControl2.Controls.Add(Me.txtPelanggan_s)
        Me.PanelControl2.Controls.Add(Me.LabelControl3)
        Me.PanelControl2.Location = New System.Drawing.Point(12, 30)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(757, 157)
        Me.PanelControl2.TabIndex = 30
        '
        'CheckEdit33
        '
        Me.CheckEdit33.Location = New System.Drawing.Point(726, 102)
        Me.CheckEdit33.Name = "CheckEdit33"
        Me.CheckEdit33.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit33.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit33.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit33.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit33.Properties.Caption = ""
        Me.CheckEdit33.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit33.TabIndex = 164
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl10.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl10.Appearance.Options.UseFont = True
        Me.LabelControl10.Appearance.Options.UseForeColor = True
        Me.LabelControl10.Location = New System.Drawing.Point(587, 32)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(34, 14)
        Me.LabelControl10.TabIndex = 157
        Me.LabelControl10.Text = "Faktur"
        '
        'CheckEdit32
        '
        Me.CheckEdit32.Location = New System.Drawing.Point(726, 78)
        Me.CheckEdit32.Name = "CheckEdit32"
        Me.CheckEdit32.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit32.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit32.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit32.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit32.Properties.Caption = ""
        Me.CheckEdit32.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit32.TabIndex = 163
        '
        'LabelControl11
        '
        Me.LabelControl11.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl11.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl11.Appearance.Options.UseFont = True
        Me.LabelControl11.Appearance.Options.UseForeColor = True
        Me.LabelControl11.Location = New System.Drawing.Point(587, 56)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(22, 14)
        Me.LabelControl11.TabIndex = 158
        Me.LabelControl11.Text = "Ref."
        '
        'CheckEdit31
        '
        Me.CheckEdit31.Location = New System.Drawing.Point(726, 54)
        Me.CheckEdit31.Name = "CheckEdit31"
        Me.CheckEdit31.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit31.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit31.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit31.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit31.Properties.Caption = ""
        Me.CheckEdit31.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit31.TabIndex = 162
        '
        'LabelControl12
        '
        Me.LabelControl12.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl12.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl12.Appearance.Options.UseFont = True
        Me.LabelControl12.Appearance.Options.UseForeColor = True
        Me.LabelControl12.Location = New System.Drawing.Point(587, 80)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(43, 14)
        Me.LabelControl12.TabIndex = 159
        Me.LabelControl12.Text = "Tanggal"
        '
        'CheckEdit30
        '
        Me.CheckEdit30.Location = New System.Drawing.Point(726, 30)
        Me.CheckEdit30.Name = "CheckEdit30"
        Me.CheckEdit30.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit30.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit30.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit30.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit30.Properties.Caption = ""
        Me.CheckEdit30.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit30.TabIndex = 161
        '
        'LabelControl14
        '
        Me.LabelControl14.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl14.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl14.Appearance.Options.UseFont = True
        Me.LabelControl14.Appearance.Options.UseForeColor = True
        Me.LabelControl14.Location = New System.Drawing.Point(587, 104)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(37, 14)
        Me.LabelControl14.TabIndex = 160
        Me.LabelControl14.Text = "Barang"
        '
        'CheckEdit24
        '
        Me.CheckEdit24.Location = New System.Drawing.Point(696, 102)
        Me.CheckEdit24.Name = "CheckEdit24"
        Me.CheckEdit24.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit24.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit24.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit24.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit24.Properties.Caption = ""
        Me.CheckEdit24.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit24.TabIndex = 156
        '
        'CheckEdit1
        '
        Me.CheckEdit1.Location = New System.Drawing.Point(564, 30)
        Me.CheckEdit1.Name = "CheckEdit1"
        Me.CheckEdit1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit1.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit1.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit1.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit1.Properties.Caption = ""
        Me.CheckEdit1.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit1.TabIndex = 145
        '
        'CheckEdit2
        '
        Me.CheckEdit2.Location = New System.Drawing.Point(564, 54)
        Me.CheckEdit2.Name = "CheckEdit2"
        Me.CheckEdit2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit2.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit2.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit2.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit2.Properties.Caption = ""
        Me.CheckEdit2.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit2.TabIndex = 146
        '
        'CheckEdit3
        '
        Me.CheckEdit3.Location = New System.Drawing.Point(564, 78)
        Me.CheckEdit3.Name = "CheckEdit3"
        Me.CheckEdit3.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit3.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit3.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit3.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit3.Properties.Caption = ""
        Me.CheckEdit3.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit3.TabIndex = 147
        '
        'CheckEdit4
        '
        Me.CheckEdit4.Location = New System.Drawing.Point(564, 102)
        Me.CheckEdit4.Name = "CheckEdit4"
        Me.CheckEdit4.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit4.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit4.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit4.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit4.Properties.Caption = ""
        Me.CheckEdit4.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit4.TabIndex = 148
        '
        'CheckEdit23
        '
        Me.CheckEdit23.Location = New System.Drawing.Point(696, 78)
        Me.CheckEdit23.Name = "CheckEdit23"
        Me.CheckEdit23.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit23.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit23.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit23.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit23.Properties.Caption = ""
        Me.CheckEdit23.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit23.TabIndex = 155
        '
        'CheckEdit22
        '
        Me.CheckEdit22.Location = New System.Drawing.Point(696, 54)
        Me.CheckEdit22.Name = "CheckEdit22"
        Me.CheckEdit22.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit22.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit22.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit22.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit22.Properties.Caption = ""
        Me.CheckEdit22.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit22.TabIndex = 154
        '
        'CheckEdit15
        '
        Me.CheckEdit15.Location = New System.Drawing.Point(666, 102)
        Me.CheckEdit15.Name = "CheckEdit15"
        Me.CheckEdit15.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit15.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit15.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit15.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit15.Properties.Caption = ""
        Me.CheckEdit15.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit15.TabIndex = 152
        '
        'CheckEdit21
        '
        Me.CheckEdit21.Location = New System.Drawing.Point(696, 30)
        Me.CheckEdit21.Name = "CheckEdit21"
        Me.CheckEdit21.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit21.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit21.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit21.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit21.Properties.Caption = ""
        Me.CheckEdit21.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit21.TabIndex = 153
        '
        'CheckEdit14
        '
        Me.CheckEdit14.Location = New System.Drawing.Point(666, 78)
        Me.CheckEdit14.Name = "CheckEdit14"
        Me.CheckEdit14.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit14.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit14.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit14.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit14.Properties.Caption = ""
        Me.CheckEdit14.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit14.TabIndex = 151
        '
        'CheckEdit13
        '
        Me.CheckEdit13.Location = New System.Drawing.Point(666, 54)
        Me.CheckEdit13.Name = "CheckEdit13"
        Me.CheckEdit13.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit13.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit13.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit13.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit13.Properties.Caption = ""
        Me.CheckEdit13.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit13.TabIndex = 150
        '
        'CheckEdit12
        '
        Me.CheckEdit12.Location = New System.Drawing.Point(666, 30)
        Me.CheckEdit12.Name = "CheckEdit12"
        Me.CheckEdit12.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit12.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit12.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit12.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit12.Properties.Caption = ""
        Me.CheckEdit12.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit12.TabIndex = 149
        '
        'LabelControl22
        '
        Me.LabelControl22.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl22.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl22.Appearance.Options.UseFont = True
        Me.LabelControl22.Appearance.Options.UseForeColor = True
        Me.LabelControl22.Location = New System.Drawing.Point(478, 10)
        Me.LabelControl22.Name = "LabelControl22"
        Me.LabelControl22.Size = New System.Drawing.Size(70, 14)
        Me.LabelControl22.TabIndex = 144
        Me.LabelControl22.Text = "Rekapitulasi :"
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl8.Appearance.Options.UseFont = True
        Me.LabelControl8.Appearance.Options.UseForeColor = True
        Me.LabelControl8.Location = New System.Drawing.Point(587, 10)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(46, 14)
        Me.LabelControl8.TabIndex = 142
        Me.LabelControl8.Text = "Pengirim"
        '
        'CheckEdit0
        '
        Me.CheckEdit0.Location = New System.Drawing.Point(564, 8)
        Me.CheckEdit0.Name = "CheckEdit0"
        Me.CheckEdit0.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit0.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit0.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit0.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit0.Properties.Caption = ""
        Me.CheckEdit0.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit0.TabIndex = 139
        '
        'CheckEdit27
        '
        Me.CheckEdit27.Location = New System.Drawing.Point(726, 8)
        Me.CheckEdit27.Name = "CheckEdit27"
        Me.CheckEdit27.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit27.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit27.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit27.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit27.Properties.Caption = ""
        Me.CheckEdit27.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit27.TabIndex = 143
        '
        'CheckEdit9
        '
        Me.CheckEdit9.Location = New System.Drawing.Point(666, 8)
        Me.CheckEdit9.Name = "CheckEdit9"
        Me.CheckEdit9.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit9.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit9.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit9.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit9.Properties.Caption = ""
        Me.CheckEdit9.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit9.TabIndex = 140
        '
        'CheckEdit18
        '
        Me.CheckEdit18.Location = New System.Drawing.Point(696, 8)
        Me.CheckEdit18.Name = "CheckEdit18"
        Me.CheckEdit18.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit18.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit18.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit18.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit18.Properties.Caption = ""
        Me.CheckEdit18.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit18.TabIndex = 141
        '
        'txtNamaKel
        '
        Me.txtNamaKel.Location = New System.Drawing.Point(212, 104)
        Me.txtNamaKel.Name = "txtNamaKel"
        Me.txtNamaKel.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaKel.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaKel.Properties.Appearance.Options.UseFont = True
        Me.txtNamaKel.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaKel.Properties.ReadOnly = True
        Me.txtNamaKel.Size = New System.Drawing.Size(251, 20)
        Me.txtNamaKel.TabIndex = 138
        '
        'dtTgl_d
        '
        Me.dtTgl_d.EditValue = ""
        Me.dtTgl_d.Location = New System.Drawing.Point(114, 80)
        Me.dtTgl_d.Name = "dtTgl_d"
        Me.dtTgl_d.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtTgl_d.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.dtTgl_d.Properties.Appearance.Options.UseFont = True
        Me.dtTgl_d.Properties.Appearance.Options.UseForeColor = True
        Me.dtTgl_d.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtTgl_d.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtTgl_d.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.dtTgl_d.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.dtTgl_d.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtTgl_d.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.dtTgl_d.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtTgl_d.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.None
        Me.dtTgl_d.Properties.Mask.BeepOnError = True
        Me.dtTgl_d.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.dtTgl_d.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dtTgl_d.Properties.MaxLength = 30
        Me.dtTgl_d.Size = New System.Drawing.Size(94, 20)
        Me.dtTgl_d.TabIndex = 129
        '
        'txtFaktur_s
        '
        Me.txtFaktur_s.EditValue = ""
        Me.txtFaktur_s.Location = New System.Drawing.Point(303, 56)
        Me.txtFaktur_s.Name = "txtFaktur_s"
        Me.txtFaktur_s.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFaktur_s.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtFaktur_s.Properties.Appearance.Options.UseFont = True
        Me.txtFaktur_s.Properties.Appearance.Options.UseForeColor = True
        Me.txtFaktur_s.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtFaktur_s.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFaktur_s.Properties.MaxLength = 20
        Me.txtFaktur_s.Size = New System.Drawing.Size(160, 20)
        Me.txtFaktur_s.TabIndex = 126
        '
        'dtTgl_s
        '
        Me.dtTgl_s.EditValue = ""
        Me.dtTgl_s.Location = New System.Drawing.Point(237, 80)
        Me.dtTgl_s.Name = "dtTgl_s"
        Me.dtTgl_s.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtTgl_s.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.dtTgl_s.Properties.Appearance.Options.UseFont = True
        Me.dtTgl_s.Properties.Appearance.Options.UseForeColor = True
        Me.dtTgl_s.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtTgl_s.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtTgl_s.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.dtTgl_s.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.dtTgl_s.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtTgl_s.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.dtTgl_s.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtTgl_s.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.None
        Me.dtTgl_s.Properties.Mask.BeepOnError = True
        Me.dtTgl_s.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.dtTgl_s.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dtTgl_s.Properties.MaxLength = 30
        Me.dtTgl_s.Size = New System.Drawing.Size(94, 20)
        Me.dtTgl_s.TabIndex = 130
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.Appearance.Options.UseForeColor = True
        Me.LabelControl6.Location = New System.Drawing.Point(14, 80)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(51, 14)
        Me.LabelControl6.TabIndex = 133
        Me.LabelControl6.Text = "Tanggal :"
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Appearance.Options.UseForeColor = True
        Me.LabelControl5.Location = New System.Drawing.Point(214, 83)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(17, 14)
        Me.LabelControl5.TabIndex = 134
        Me.LabelControl5.Text = "s/d"
        '
        'txtNamaBarang
        '
        Me.txtNamaBarang.Location = New System.Drawing.Point(212, 128)
        Me.txtNamaBarang.Name = "txtNamaBarang"
        Me.txtNamaBarang.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaBarang.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaBarang.Properties.Appearance.Options.UseFont = True
        Me.txtNamaBarang.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaBarang.Properties.ReadOnly = True
        Me.txtNamaBarang.Size = New System.Drawing.Size(251, 20)
        Me.txtNamaBarang.TabIndex = 137
        '
        'LabelControl16
        '
        Me.LabelControl16.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl16.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl16.Appearance.Options.UseFont = True
        Me.LabelControl16.Appearance.Options.UseForeColor = True
        Me.LabelControl16.Location = New System.Drawing.Point(14, 130)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(77, 14)
        Me.LabelControl16.TabIndex = 136
        Me.LabelControl16.Text = "Kode Barang :"
        '
        'txtKodeBarang
        '
        Me.txtKodeBarang.EditValue = ""
        Me.txtKodeBarang.Location = New System.Drawing.Point(114, 128)
        Me.txtKodeBarang.Name = "txtKodeBarang"
        Me.txtKodeBarang.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKodeBarang.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtKodeBarang.Properties.Appearance.Options.UseFont = True
        Me.txtKodeBarang.Properties.Appearance.Options.UseForeColor = True
        Me.txtKodeBarang.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtKodeBarang.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtKodeBarang.Properties.MaxLength = 5
        Me.txtKodeBarang.Size = New System.Drawing.Size(94, 20)
        Me.txtKodeBarang.TabIndex = 132
        '
        'LabelControl17
        '
        Me.LabelControl17.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl17.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl17.Appearance.Options.UseFont = True
        Me.LabelControl17.Appearance.Options.UseForeColor = True
        Me.LabelControl17.Location = New System.Drawing.Point(14, 106)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(69, 14)
        Me.LabelControl17.TabIndex = 135
        Me.LabelControl17.Text = "Klp. Barang :"
        '
        'txtKlpBarang
        '
        Me.txtKlpBarang.EditValue = ""
        Me.txtKlpBarang.Location = New System.Drawing.Point(114, 104)
        Me.txtKlpBarang.Name = "txtKlpBarang"
        Me.txtKlpBarang.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKlpBarang.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtKlpBarang.Properties.Appearance.Options.UseFont = True
        Me.txtKlpBarang.Properties.Appearance.Options.UseForeColor = True
        Me.txtKlpBarang.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtKlpBarang.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtKlpBarang.Properties.MaxLength = 5
        Me.txtKlpBarang.Size = New System.Drawing.Size(94, 20)
        Me.txtKlpBarang.TabIndex = 131
        '
        'txtFaktur_d
        '
        Me.txtFaktur_d.EditValue = ""
        Me.txtFaktur_d.Location = New System.Drawing.Point(114, 56)
        Me.txtFaktur_d.Name = "txtFaktur_d"
        Me.txtFaktur_d.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFaktur_d.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtFaktur_d.Properties.Appearance.Options.UseFont = True
        Me.txtFaktur_d.Properties.Appearance.Options.UseForeColor = True
        Me.txtFaktur_d.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtFaktur_d.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFaktur_d.Properties.MaxLength = 20
        Me.txtFaktur_d.Size = New System.Drawing.Size(160, 20)
        Me.txtFaktur_d.TabIndex = 125
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Appearance.Options.UseForeColor = True
        Me.LabelControl1.Location = New System.Drawing.Point(14, 58)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(61, 14)
        Me.LabelControl1.TabIndex = 127
        Me.LabelControl1.Text = "No Faktur :"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Appearance.Options.UseForeColor = True
        Me.LabelControl2.Location = New System.Drawing.Point(280, 59)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(17, 14)
        Me.LabelControl2.TabIndex = 128
        Me.LabelControl2.Text = "s/d"
        '
        'txtNamaPelanggan_s
        '
        Me.txtNamaPelanggan_s.Location = New System.Drawing.Point(212, 32)
        Me.txtNamaPelanggan_s.Name = "txtNamaPelanggan_s"
        Me.txtNamaPelanggan_s.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaPelanggan_s.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaPelanggan_s.Properties.Appearance.Options.UseFont = True
        Me.txtNamaPelanggan_s.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaPelanggan_s.Properties.ReadOnly = True
        Me.txtNamaPelanggan_s.Size = New System.Drawing.Size(251, 20)
        Me.txtNamaPelanggan_s.TabIndex = 124
        '
        'txtNamaPelanggan_d
        '
        Me.txtNamaPelanggan_d.Location = New System.Drawing.Point(212, 8)
        Me.txtNamaPelanggan_d.Name = "txtNamaPelanggan_d"
        Me.txtNamaPelanggan_d.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaPelanggan_d.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaPelanggan_d.Properties.Appearance.Options.UseFont = True
        Me.txtNamaPelanggan_d.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaPelanggan_d.Properties.ReadOnly = True
        Me.txtNamaPelanggan_d.Size = New System.Drawing.Size(251, 20)
        Me.txtNamaPelanggan_d.TabIndex = 123
        '
        'txtPelanggan_d
        '
        Me.txtPelanggan_d.EditValue = ""
        Me.txtPelanggan_d.Location = New System.Drawing.Point(114, 8)
        Me.txtPelanggan_d.Name = "txtPelanggan_d"
        Me.txtPelanggan_d.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPelanggan_d.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtPelanggan_d.Properties.Appearance.Options.UseFont = True
        Me.txtPelanggan_d.Properties.Appearance.Options.UseForeColor = True
        Me.txtPelanggan_d.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtPelanggan_d.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPelanggan_d.Properties.MaxLength = 5
        Me.txtPelanggan_d.Size = New System.Drawing.Size(94, 20)
        Me.txtPelanggan_d.TabIndex = 119
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Appearance.Options.UseForeColor = True
        Me.LabelControl4.Location = New System.Drawing.Point(14, 10)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(54, 14)
        Me.LabelControl4.TabIndex = 121
        Me.LabelControl4.Text = "Pengirim :"
        '
        'txtPelanggan_s
        '
        Me.txtPelanggan_s.EditValue = ""
        Me.txtPelanggan_s.Location = New System.Drawing.Point(114, 32)
        Me.txtPelanggan_s.Name = "txtPelanggan_s"
        Me.txtPelanggan_s.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPelanggan_s.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtPelanggan_s.Properties.Appearance.Options.UseFont = True
        Me.txtPelanggan_s.Properties.Appearance.Options.UseForeColor = True
        Me.txtPelanggan_s.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtPelanggan_s.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPelanggan_s.Properties.MaxLength = 5
        Me.txtPelanggan_s.Size = New System.Drawing.Size(94, 20)
        Me.txtPelanggan_s.TabIndex = 120
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Appearance.Options.UseForeColor = True
        Me.LabelControl3.Location = New System.Drawing.Point(14, 35)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(75, 14)
        Me.LabelControl3.TabIndex = 122
        Me.LabelControl3.Text = "s/d Pengirim :"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.SimpleButton2)
        Me.PanelControl1.Controls.Add(Me.SimpleButton1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl1.Location = New System.Drawing.Point(2, 558)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(1126, 50)
        Me.PanelControl1.TabIndex = 29
        '
        'SimpleButton2
        '
        Me.SimpleButton2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleButton2.Appearance.Options.UseFont = True
        Me.SimpleButton2.Location = New System.Drawing.Point(120, 5)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(109, 40)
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
        Me.SimpleButton1.Size = New System.Drawing.Size(109, 40)
        Me.SimpleButton1.TabIndex = 0
        Me.SimpleButton1.TabStop = False
        Me.SimpleButton1.Text = "&Preview"
        '
        'frmLapRekapLogistik
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1130, 610)
        Me.Controls.Add(Me.GroupControl1)
        Me.KeyPreview = True
        Me.Name = "frmLapRekapLogistik"
        Me.Text = "Laporan Rekap Logistik"
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.PanelControl2.PerformLayout()
        CType(Me.CheckEdit33.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit32.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit31.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit30.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit24.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit23.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit22.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit15.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit21.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit14.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit13.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit12.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit0.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit27.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit9.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit18.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaKel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl_d.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl_d.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFaktur_s.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl_s.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl_s.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaBarang.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKodeBarang.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKlpBarang.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFaktur_d.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaPelanggan_s.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaPelanggan_d.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPelanggan_d.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPelanggan_s.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents txtNamaKel As DevExpress.XtraEditors.TextEdit
    Friend WithEvents dtTgl_d As DevExpress.XtraEditors.DateEdit
    Friend WithEvents txtFaktur_s As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents dtTgl_s As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaBarang As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtKodeBarang As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl17 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtKlpBarang As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtFaktur_d As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaPelanggan_s As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtNamaPelanggan_d As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtPelanggan_d As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtPelanggan_s As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl22 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CheckEdit0 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit27 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit9 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit18 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit33 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CheckEdit32 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CheckEdit31 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CheckEdit30 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CheckEdit24 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit1 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit2 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit3 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit4 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit23 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit22 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit15 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit21 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit14 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit13 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit12 As DevExpress.XtraEditors.CheckEdit
End Class
