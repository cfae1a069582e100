<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHapusData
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHapusData))
        Me.BackstageViewTabItem1 = New DevExpress.XtraBars.Ribbon.BackstageViewTabItem()
        Me.BackstageViewTabItem2 = New DevExpress.XtraBars.Ribbon.BackstageViewTabItem()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.CheckEdit44 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit34 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit33 = New DevExpress.XtraEditors.CheckEdit()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.CheckEdit11 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit10 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit9 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit8 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit7 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit6 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit5 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit4 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit3 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit2 = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.CheckEdit1 = New DevExpress.XtraEditors.CheckEdit()
        Me.PanelControl4 = New DevExpress.XtraEditors.PanelControl()
        Me.CheckEdit53 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit42 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit41 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit40 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit39 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit38 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit37 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit36 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit43 = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.CheckEdit46 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit45 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit35 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit32 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit31 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit30 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit29 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit28 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit27 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit26 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit25 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit24 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit23 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit22 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit21 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit20 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit19 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit18 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit17 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit16 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit15 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit14 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit13 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit12 = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.dtTgl_s = New DevExpress.XtraEditors.DateEdit()
        Me.dtTgl_d = New DevExpress.XtraEditors.DateEdit()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.CheckEdit47 = New DevExpress.XtraEditors.CheckEdit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.CheckEdit44.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit34.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit33.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.CheckEdit11.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit10.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit9.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit8.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl4.SuspendLayout()
        CType(Me.CheckEdit53.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit42.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit41.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit40.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit39.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit38.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit37.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit36.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit43.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.CheckEdit46.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit45.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit35.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit32.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit31.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit30.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit29.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit28.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit27.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit26.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit25.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit24.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit23.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit22.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit21.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit20.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit19.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit18.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit17.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit16.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit15.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit14.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit13.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit12.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.dtTgl_s.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl_s.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl_d.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl_d.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.CheckEdit47.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BackstageViewTabItem1
        '
        Me.BackstageViewTabItem1.Caption = "BackstageViewTabItem1"
        Me.BackstageViewTabItem1.Name = "BackstageViewTabItem1"
        '
        'BackstageViewTabItem2
        '
        Me.BackstageViewTabItem2.Caption = "BackstageViewTabItem2"
        Me.BackstageViewTabItem2.Name = "BackstageViewTabItem2"
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.CheckEdit44)
        Me.GroupControl1.Controls.Add(Me.CheckEdit34)
        Me.GroupControl1.Controls.Add(Me.CheckEdit33)
        Me.GroupControl1.Controls.Add(Me.GroupControl3)
        Me.GroupControl1.Controls.Add(Me.GroupControl2)
        Me.GroupControl1.Controls.Add(Me.PanelControl1)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.FireScrollEventOnMouseWheel = True
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(1004, 535)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Hapus Data"
        '
        'CheckEdit44
        '
        Me.CheckEdit44.Location = New System.Drawing.Point(438, 356)
        Me.CheckEdit44.Name = "CheckEdit44"
        Me.CheckEdit44.Properties.Caption = "Semua Transaksi Service"
        Me.CheckEdit44.Size = New System.Drawing.Size(143, 19)
        Me.CheckEdit44.TabIndex = 68
        '
        'CheckEdit34
        '
        Me.CheckEdit34.Location = New System.Drawing.Point(131, 356)
        Me.CheckEdit34.Name = "CheckEdit34"
        Me.CheckEdit34.Properties.Caption = "Semua Transaksi Trading"
        Me.CheckEdit34.Size = New System.Drawing.Size(143, 19)
        Me.CheckEdit34.TabIndex = 66
        '
        'CheckEdit33
        '
        Me.CheckEdit33.Location = New System.Drawing.Point(17, 356)
        Me.CheckEdit33.Name = "CheckEdit33"
        Me.CheckEdit33.Properties.Caption = "Semua Master"
        Me.CheckEdit33.Size = New System.Drawing.Size(95, 19)
        Me.CheckEdit33.TabIndex = 65
        '
        'GroupControl3
        '
        Me.GroupControl3.Controls.Add(Me.SplitContainerControl1)
        Me.GroupControl3.Location = New System.Drawing.Point(8, 26)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(745, 324)
        Me.GroupControl3.TabIndex = 31
        Me.GroupControl3.Text = "Kriteria :"
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Location = New System.Drawing.Point(2, 20)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.PanelControl2)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.PanelControl4)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.PanelControl3)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(741, 302)
        Me.SplitContainerControl1.SplitterPosition = 109
        Me.SplitContainerControl1.TabIndex = 0
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.CheckEdit11)
        Me.PanelControl2.Controls.Add(Me.CheckEdit10)
        Me.PanelControl2.Controls.Add(Me.CheckEdit9)
        Me.PanelControl2.Controls.Add(Me.CheckEdit8)
        Me.PanelControl2.Controls.Add(Me.CheckEdit7)
        Me.PanelControl2.Controls.Add(Me.CheckEdit6)
        Me.PanelControl2.Controls.Add(Me.CheckEdit5)
        Me.PanelControl2.Controls.Add(Me.CheckEdit4)
        Me.PanelControl2.Controls.Add(Me.CheckEdit3)
        Me.PanelControl2.Controls.Add(Me.CheckEdit2)
        Me.PanelControl2.Controls.Add(Me.LabelControl3)
        Me.PanelControl2.Controls.Add(Me.CheckEdit1)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl2.Enabled = False
        Me.PanelControl2.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(109, 302)
        Me.PanelControl2.TabIndex = 32
        '
        'CheckEdit11
        '
        Me.CheckEdit11.Location = New System.Drawing.Point(7, 274)
        Me.CheckEdit11.Name = "CheckEdit11"
        Me.CheckEdit11.Properties.Caption = "Tipe Bayar"
        Me.CheckEdit11.Size = New System.Drawing.Size(95, 19)
        Me.CheckEdit11.TabIndex = 43
        '
        'CheckEdit10
        '
        Me.CheckEdit10.Location = New System.Drawing.Point(7, 249)
        Me.CheckEdit10.Name = "CheckEdit10"
        Me.CheckEdit10.Properties.Caption = "Pelanggan"
        Me.CheckEdit10.Size = New System.Drawing.Size(95, 19)
        Me.CheckEdit10.TabIndex = 42
        '
        'CheckEdit9
        '
        Me.CheckEdit9.Location = New System.Drawing.Point(7, 224)
        Me.CheckEdit9.Name = "CheckEdit9"
        Me.CheckEdit9.Properties.Caption = "Wilayah"
        Me.CheckEdit9.Size = New System.Drawing.Size(95, 19)
        Me.CheckEdit9.TabIndex = 41
        '
        'CheckEdit8
        '
        Me.CheckEdit8.Location = New System.Drawing.Point(7, 199)
        Me.CheckEdit8.Name = "CheckEdit8"
        Me.CheckEdit8.Properties.Caption = "Salesman"
        Me.CheckEdit8.Size = New System.Drawing.Size(95, 19)
        Me.CheckEdit8.TabIndex = 40
        '
        'CheckEdit7
        '
        Me.CheckEdit7.Location = New System.Drawing.Point(7, 174)
        Me.CheckEdit7.Name = "CheckEdit7"
        Me.CheckEdit7.Properties.Caption = "Supplier"
        Me.CheckEdit7.Size = New System.Drawing.Size(95, 19)
        Me.CheckEdit7.TabIndex = 39
        '
        'CheckEdit6
        '
        Me.CheckEdit6.Location = New System.Drawing.Point(7, 149)
        Me.CheckEdit6.Name = "CheckEdit6"
        Me.CheckEdit6.Properties.Caption = "Lokasi"
        Me.CheckEdit6.Size = New System.Drawing.Size(95, 19)
        Me.CheckEdit6.TabIndex = 38
        '
        'CheckEdit5
        '
        Me.CheckEdit5.Location = New System.Drawing.Point(7, 124)
        Me.CheckEdit5.Name = "CheckEdit5"
        Me.CheckEdit5.Properties.Caption = "Kel. Harga"
        Me.CheckEdit5.Size = New System.Drawing.Size(95, 19)
        Me.CheckEdit5.TabIndex = 37
        '
        'CheckEdit4
        '
        Me.CheckEdit4.Location = New System.Drawing.Point(7, 99)
        Me.CheckEdit4.Name = "CheckEdit4"
        Me.CheckEdit4.Properties.Caption = "Barang"
        Me.CheckEdit4.Size = New System.Drawing.Size(95, 19)
        Me.CheckEdit4.TabIndex = 36
        '
        'CheckEdit3
        '
        Me.CheckEdit3.Location = New System.Drawing.Point(7, 74)
        Me.CheckEdit3.Name = "CheckEdit3"
        Me.CheckEdit3.Properties.Caption = "Kel. Barang"
        Me.CheckEdit3.Size = New System.Drawing.Size(95, 19)
        Me.CheckEdit3.TabIndex = 35
        '
        'CheckEdit2
        '
        Me.CheckEdit2.Location = New System.Drawing.Point(7, 49)
        Me.CheckEdit2.Name = "CheckEdit2"
        Me.CheckEdit2.Properties.Caption = "Satuan"
        Me.CheckEdit2.Size = New System.Drawing.Size(95, 19)
        Me.CheckEdit2.TabIndex = 34
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Appearance.Options.UseForeColor = True
        Me.LabelControl3.Location = New System.Drawing.Point(9, 5)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(47, 13)
        Me.LabelControl3.TabIndex = 33
        Me.LabelControl3.Text = "MASTER"
        '
        'CheckEdit1
        '
        Me.CheckEdit1.Location = New System.Drawing.Point(7, 24)
        Me.CheckEdit1.Name = "CheckEdit1"
        Me.CheckEdit1.Properties.Caption = "Gudang"
        Me.CheckEdit1.Size = New System.Drawing.Size(95, 19)
        Me.CheckEdit1.TabIndex = 32
        '
        'PanelControl4
        '
        Me.PanelControl4.Controls.Add(Me.CheckEdit53)
        Me.PanelControl4.Controls.Add(Me.CheckEdit42)
        Me.PanelControl4.Controls.Add(Me.CheckEdit41)
        Me.PanelControl4.Controls.Add(Me.CheckEdit40)
        Me.PanelControl4.Controls.Add(Me.CheckEdit39)
        Me.PanelControl4.Controls.Add(Me.CheckEdit38)
        Me.PanelControl4.Controls.Add(Me.CheckEdit37)
        Me.PanelControl4.Controls.Add(Me.CheckEdit36)
        Me.PanelControl4.Controls.Add(Me.CheckEdit43)
        Me.PanelControl4.Controls.Add(Me.LabelControl7)
        Me.PanelControl4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl4.Enabled = False
        Me.PanelControl4.Location = New System.Drawing.Point(426, 0)
        Me.PanelControl4.Name = "PanelControl4"
        Me.PanelControl4.Size = New System.Drawing.Size(201, 302)
        Me.PanelControl4.TabIndex = 2
        '
        'CheckEdit53
        '
        Me.CheckEdit53.Location = New System.Drawing.Point(9, 124)
        Me.CheckEdit53.Name = "CheckEdit53"
        Me.CheckEdit53.Properties.Caption = "Potong Nota Service Supplier"
        Me.CheckEdit53.Size = New System.Drawing.Size(177, 19)
        Me.CheckEdit53.TabIndex = 53
        '
        'CheckEdit42
        '
        Me.CheckEdit42.Location = New System.Drawing.Point(9, 199)
        Me.CheckEdit42.Name = "CheckEdit42"
        Me.CheckEdit42.Properties.Caption = "Pengembalian Service"
        Me.CheckEdit42.Size = New System.Drawing.Size(129, 19)
        Me.CheckEdit42.TabIndex = 52
        '
        'CheckEdit41
        '
        Me.CheckEdit41.Location = New System.Drawing.Point(9, 224)
        Me.CheckEdit41.Name = "CheckEdit41"
        Me.CheckEdit41.Properties.Caption = "Reject Service"
        Me.CheckEdit41.Size = New System.Drawing.Size(121, 19)
        Me.CheckEdit41.TabIndex = 52
        '
        'CheckEdit40
        '
        Me.CheckEdit40.Location = New System.Drawing.Point(9, 174)
        Me.CheckEdit40.Name = "CheckEdit40"
        Me.CheckEdit40.Properties.Caption = "Kembali Service"
        Me.CheckEdit40.Size = New System.Drawing.Size(121, 19)
        Me.CheckEdit40.TabIndex = 51
        '
        'CheckEdit39
        '
        Me.CheckEdit39.Location = New System.Drawing.Point(9, 149)
        Me.CheckEdit39.Name = "CheckEdit39"
        Me.CheckEdit39.Properties.Caption = "Swapstock Service"
        Me.CheckEdit39.Size = New System.Drawing.Size(121, 19)
        Me.CheckEdit39.TabIndex = 50
        '
        'CheckEdit38
        '
        Me.CheckEdit38.Location = New System.Drawing.Point(9, 99)
        Me.CheckEdit38.Name = "CheckEdit38"
        Me.CheckEdit38.Properties.Caption = "Potong Nota Service Pelanggan"
        Me.CheckEdit38.Size = New System.Drawing.Size(177, 19)
        Me.CheckEdit38.TabIndex = 49
        '
        'CheckEdit37
        '
        Me.CheckEdit37.Location = New System.Drawing.Point(9, 74)
        Me.CheckEdit37.Name = "CheckEdit37"
        Me.CheckEdit37.Properties.Caption = "Kirim Service"
        Me.CheckEdit37.Size = New System.Drawing.Size(121, 19)
        Me.CheckEdit37.TabIndex = 48
        '
        'CheckEdit36
        '
        Me.CheckEdit36.Location = New System.Drawing.Point(9, 49)
        Me.CheckEdit36.Name = "CheckEdit36"
        Me.CheckEdit36.Properties.Caption = "Pengerjaan Service"
        Me.CheckEdit36.Size = New System.Drawing.Size(121, 19)
        Me.CheckEdit36.TabIndex = 47
        '
        'CheckEdit43
        '
        Me.CheckEdit43.Location = New System.Drawing.Point(9, 24)
        Me.CheckEdit43.Name = "CheckEdit43"
        Me.CheckEdit43.Properties.Caption = "Service Masuk"
        Me.CheckEdit43.Size = New System.Drawing.Size(121, 19)
        Me.CheckEdit43.TabIndex = 46
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl7.Appearance.Options.UseFont = True
        Me.LabelControl7.Appearance.Options.UseForeColor = True
        Me.LabelControl7.Location = New System.Drawing.Point(11, 5)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(113, 13)
        Me.LabelControl7.TabIndex = 45
        Me.LabelControl7.Text = "TRANSAKSI SERVICE"
        '
        'PanelControl3
        '
        Me.PanelControl3.Controls.Add(Me.CheckEdit47)
        Me.PanelControl3.Controls.Add(Me.CheckEdit46)
        Me.PanelControl3.Controls.Add(Me.CheckEdit45)
        Me.PanelControl3.Controls.Add(Me.CheckEdit35)
        Me.PanelControl3.Controls.Add(Me.CheckEdit32)
        Me.PanelControl3.Controls.Add(Me.CheckEdit31)
        Me.PanelControl3.Controls.Add(Me.CheckEdit30)
        Me.PanelControl3.Controls.Add(Me.CheckEdit29)
        Me.PanelControl3.Controls.Add(Me.CheckEdit28)
        Me.PanelControl3.Controls.Add(Me.CheckEdit27)
        Me.PanelControl3.Controls.Add(Me.CheckEdit26)
        Me.PanelControl3.Controls.Add(Me.CheckEdit25)
        Me.PanelControl3.Controls.Add(Me.CheckEdit24)
        Me.PanelControl3.Controls.Add(Me.CheckEdit23)
        Me.PanelControl3.Controls.Add(Me.CheckEdit22)
        Me.PanelControl3.Controls.Add(Me.CheckEdit21)
        Me.PanelControl3.Controls.Add(Me.CheckEdit20)
        Me.PanelControl3.Controls.Add(Me.CheckEdit19)
        Me.PanelControl3.Controls.Add(Me.CheckEdit18)
        Me.PanelControl3.Controls.Add(Me.CheckEdit17)
        Me.PanelControl3.Controls.Add(Me.CheckEdit16)
        Me.PanelControl3.Controls.Add(Me.CheckEdit15)
        Me.PanelControl3.Controls.Add(Me.CheckEdit14)
        Me.PanelControl3.Controls.Add(Me.CheckEdit13)
        Me.PanelControl3.Controls.Add(Me.CheckEdit12)
        Me.PanelControl3.Controls.Add(Me.LabelControl4)
        Me.PanelControl3.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelControl3.Enabled = False
        Me.PanelControl3.FireScrollEventOnMouseWheel = True
        Me.PanelControl3.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(426, 302)
        Me.PanelControl3.TabIndex = 0
        '
        'CheckEdit46
        '
        Me.CheckEdit46.Location = New System.Drawing.Point(295, 49)
        Me.CheckEdit46.Name = "CheckEdit46"
        Me.CheckEdit46.Properties.Caption = "Logistik"
        Me.CheckEdit46.Size = New System.Drawing.Size(119, 19)
        Me.CheckEdit46.TabIndex = 67
        Me.CheckEdit46.Visible = False
        '
        'CheckEdit45
        '
        Me.CheckEdit45.Location = New System.Drawing.Point(295, 24)
        Me.CheckEdit45.Name = "CheckEdit45"
        Me.CheckEdit45.Properties.Caption = "Retur Service"
        Me.CheckEdit45.Size = New System.Drawing.Size(119, 19)
        Me.CheckEdit45.TabIndex = 66
        Me.CheckEdit45.Visible = False
        '
        'CheckEdit35
        '
        Me.CheckEdit35.Location = New System.Drawing.Point(146, 249)
        Me.CheckEdit35.Name = "CheckEdit35"
        Me.CheckEdit35.Properties.Caption = "Point Of Sales"
        Me.CheckEdit35.Size = New System.Drawing.Size(143, 19)
        Me.CheckEdit35.TabIndex = 65
        '
        'CheckEdit32
        '
        Me.CheckEdit32.Location = New System.Drawing.Point(146, 174)
        Me.CheckEdit32.Name = "CheckEdit32"
        Me.CheckEdit32.Properties.Caption = "Nota Kredit"
        Me.CheckEdit32.Size = New System.Drawing.Size(143, 19)
        Me.CheckEdit32.TabIndex = 64
        '
        'CheckEdit31
        '
        Me.CheckEdit31.Location = New System.Drawing.Point(146, 149)
        Me.CheckEdit31.Name = "CheckEdit31"
        Me.CheckEdit31.Properties.Caption = "Nota Debet"
        Me.CheckEdit31.Size = New System.Drawing.Size(143, 19)
        Me.CheckEdit31.TabIndex = 63
        '
        'CheckEdit30
        '
        Me.CheckEdit30.Location = New System.Drawing.Point(146, 124)
        Me.CheckEdit30.Name = "CheckEdit30"
        Me.CheckEdit30.Properties.Caption = "Penerimaan"
        Me.CheckEdit30.Size = New System.Drawing.Size(143, 19)
        Me.CheckEdit30.TabIndex = 62
        '
        'CheckEdit29
        '
        Me.CheckEdit29.Location = New System.Drawing.Point(146, 99)
        Me.CheckEdit29.Name = "CheckEdit29"
        Me.CheckEdit29.Properties.Caption = "Pembayaran"
        Me.CheckEdit29.Size = New System.Drawing.Size(143, 19)
        Me.CheckEdit29.TabIndex = 61
        '
        'CheckEdit28
        '
        Me.CheckEdit28.Location = New System.Drawing.Point(146, 74)
        Me.CheckEdit28.Name = "CheckEdit28"
        Me.CheckEdit28.Properties.Caption = "Piutang Dagang Awal"
        Me.CheckEdit28.Size = New System.Drawing.Size(143, 19)
        Me.CheckEdit28.TabIndex = 60
        '
        'CheckEdit27
        '
        Me.CheckEdit27.Location = New System.Drawing.Point(146, 49)
        Me.CheckEdit27.Name = "CheckEdit27"
        Me.CheckEdit27.Properties.Caption = "Hutang Dagang Awal"
        Me.CheckEdit27.Size = New System.Drawing.Size(143, 19)
        Me.CheckEdit27.TabIndex = 59
        '
        'CheckEdit26
        '
        Me.CheckEdit26.Location = New System.Drawing.Point(146, 24)
        Me.CheckEdit26.Name = "CheckEdit26"
        Me.CheckEdit26.Properties.Caption = "Refund Penjualan"
        Me.CheckEdit26.Size = New System.Drawing.Size(143, 19)
        Me.CheckEdit26.TabIndex = 58
        '
        'CheckEdit25
        '
        Me.CheckEdit25.Location = New System.Drawing.Point(7, 274)
        Me.CheckEdit25.Name = "CheckEdit25"
        Me.CheckEdit25.Properties.Caption = "Refund Pembelian"
        Me.CheckEdit25.Size = New System.Drawing.Size(133, 19)
        Me.CheckEdit25.TabIndex = 57
        '
        'CheckEdit24
        '
        Me.CheckEdit24.Location = New System.Drawing.Point(146, 224)
        Me.CheckEdit24.Name = "CheckEdit24"
        Me.CheckEdit24.Properties.Caption = "Ganti Retur"
        Me.CheckEdit24.Size = New System.Drawing.Size(143, 19)
        Me.CheckEdit24.TabIndex = 56
        '
        'CheckEdit23
        '
        Me.CheckEdit23.Location = New System.Drawing.Point(146, 199)
        Me.CheckEdit23.Name = "CheckEdit23"
        Me.CheckEdit23.Properties.Caption = "Terima Retur"
        Me.CheckEdit23.Size = New System.Drawing.Size(143, 19)
        Me.CheckEdit23.TabIndex = 55
        '
        'CheckEdit22
        '
        Me.CheckEdit22.Location = New System.Drawing.Point(7, 249)
        Me.CheckEdit22.Name = "CheckEdit22"
        Me.CheckEdit22.Properties.Caption = "Retur Penjualan"
        Me.CheckEdit22.Size = New System.Drawing.Size(121, 19)
        Me.CheckEdit22.TabIndex = 54
        '
        'CheckEdit21
        '
        Me.CheckEdit21.Location = New System.Drawing.Point(7, 224)
        Me.CheckEdit21.Name = "CheckEdit21"
        Me.CheckEdit21.Properties.Caption = "Retur Pembelian"
        Me.CheckEdit21.Size = New System.Drawing.Size(121, 19)
        Me.CheckEdit21.TabIndex = 53
        '
        'CheckEdit20
        '
        Me.CheckEdit20.Location = New System.Drawing.Point(7, 199)
        Me.CheckEdit20.Name = "CheckEdit20"
        Me.CheckEdit20.Properties.Caption = "Tukar Imei Jual"
        Me.CheckEdit20.Size = New System.Drawing.Size(121, 19)
        Me.CheckEdit20.TabIndex = 52
        '
        'CheckEdit19
        '
        Me.CheckEdit19.Location = New System.Drawing.Point(7, 174)
        Me.CheckEdit19.Name = "CheckEdit19"
        Me.CheckEdit19.Properties.Caption = "Tukar Imei Beli"
        Me.CheckEdit19.Size = New System.Drawing.Size(121, 19)
        Me.CheckEdit19.TabIndex = 51
        '
        'CheckEdit18
        '
        Me.CheckEdit18.Location = New System.Drawing.Point(7, 149)
        Me.CheckEdit18.Name = "CheckEdit18"
        Me.CheckEdit18.Properties.Caption = "Tukar Tambah"
        Me.CheckEdit18.Size = New System.Drawing.Size(121, 19)
        Me.CheckEdit18.TabIndex = 50
        '
        'CheckEdit17
        '
        Me.CheckEdit17.Location = New System.Drawing.Point(146, 274)
        Me.CheckEdit17.Name = "CheckEdit17"
        Me.CheckEdit17.Properties.Caption = "Kanvaser"
        Me.CheckEdit17.Size = New System.Drawing.Size(119, 19)
        Me.CheckEdit17.TabIndex = 49
        Me.CheckEdit17.Visible = False
        '
        'CheckEdit16
        '
        Me.CheckEdit16.Location = New System.Drawing.Point(7, 124)
        Me.CheckEdit16.Name = "CheckEdit16"
        Me.CheckEdit16.Properties.Caption = "Penjualan"
        Me.CheckEdit16.Size = New System.Drawing.Size(121, 19)
        Me.CheckEdit16.TabIndex = 48
        '
        'CheckEdit15
        '
        Me.CheckEdit15.Location = New System.Drawing.Point(7, 99)
        Me.CheckEdit15.Name = "CheckEdit15"
        Me.CheckEdit15.Properties.Caption = "Pembelian"
        Me.CheckEdit15.Size = New System.Drawing.Size(121, 19)
        Me.CheckEdit15.TabIndex = 47
        '
        'CheckEdit14
        '
        Me.CheckEdit14.Location = New System.Drawing.Point(7, 74)
        Me.CheckEdit14.Name = "CheckEdit14"
        Me.CheckEdit14.Properties.Caption = "Adjustment Stock"
        Me.CheckEdit14.Size = New System.Drawing.Size(121, 19)
        Me.CheckEdit14.TabIndex = 46
        '
        'CheckEdit13
        '
        Me.CheckEdit13.Location = New System.Drawing.Point(7, 49)
        Me.CheckEdit13.Name = "CheckEdit13"
        Me.CheckEdit13.Properties.Caption = "Transfer Gudang"
        Me.CheckEdit13.Size = New System.Drawing.Size(121, 19)
        Me.CheckEdit13.TabIndex = 45
        '
        'CheckEdit12
        '
        Me.CheckEdit12.Location = New System.Drawing.Point(7, 24)
        Me.CheckEdit12.Name = "CheckEdit12"
        Me.CheckEdit12.Properties.Caption = "Persediaan Awal"
        Me.CheckEdit12.Size = New System.Drawing.Size(121, 19)
        Me.CheckEdit12.TabIndex = 44
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Appearance.Options.UseForeColor = True
        Me.LabelControl4.Location = New System.Drawing.Point(9, 5)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(118, 13)
        Me.LabelControl4.TabIndex = 34
        Me.LabelControl4.Text = "TRANSAKSI TRADING"
        '
        'GroupControl2
        '
        Me.GroupControl2.Controls.Add(Me.LabelControl2)
        Me.GroupControl2.Controls.Add(Me.LabelControl1)
        Me.GroupControl2.Controls.Add(Me.LabelControl5)
        Me.GroupControl2.Controls.Add(Me.LabelControl6)
        Me.GroupControl2.Controls.Add(Me.dtTgl_s)
        Me.GroupControl2.Controls.Add(Me.dtTgl_d)
        Me.GroupControl2.Location = New System.Drawing.Point(390, 409)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(363, 78)
        Me.GroupControl2.TabIndex = 30
        Me.GroupControl2.Text = "Range Tanggal :"
        Me.GroupControl2.Visible = False
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Appearance.Options.UseForeColor = True
        Me.LabelControl2.Location = New System.Drawing.Point(83, 53)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl2.TabIndex = 27
        Me.LabelControl2.Text = ":"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Appearance.Options.UseForeColor = True
        Me.LabelControl1.Location = New System.Drawing.Point(83, 30)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl1.TabIndex = 26
        Me.LabelControl1.Text = ":"
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Appearance.Options.UseForeColor = True
        Me.LabelControl5.Location = New System.Drawing.Point(12, 53)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(34, 13)
        Me.LabelControl5.TabIndex = 25
        Me.LabelControl5.Text = "Sampai"
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.Appearance.Options.UseForeColor = True
        Me.LabelControl6.Location = New System.Drawing.Point(12, 30)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(19, 13)
        Me.LabelControl6.TabIndex = 24
        Me.LabelControl6.Text = "Dari"
        '
        'dtTgl_s
        '
        Me.dtTgl_s.EditValue = ""
        Me.dtTgl_s.Location = New System.Drawing.Point(94, 50)
        Me.dtTgl_s.Name = "dtTgl_s"
        Me.dtTgl_s.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtTgl_s.Properties.Appearance.Options.UseFont = True
        Me.dtTgl_s.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtTgl_s.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtTgl_s.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.dtTgl_s.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.dtTgl_s.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtTgl_s.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.dtTgl_s.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtTgl_s.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.Optimistic
        Me.dtTgl_s.Properties.Mask.BeepOnError = True
        Me.dtTgl_s.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.dtTgl_s.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dtTgl_s.Properties.MaxLength = 30
        Me.dtTgl_s.Size = New System.Drawing.Size(116, 20)
        Me.dtTgl_s.TabIndex = 23
        '
        'dtTgl_d
        '
        Me.dtTgl_d.EditValue = ""
        Me.dtTgl_d.Location = New System.Drawing.Point(94, 27)
        Me.dtTgl_d.Name = "dtTgl_d"
        Me.dtTgl_d.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtTgl_d.Properties.Appearance.Options.UseFont = True
        Me.dtTgl_d.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtTgl_d.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtTgl_d.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.dtTgl_d.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.dtTgl_d.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtTgl_d.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.dtTgl_d.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtTgl_d.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.Optimistic
        Me.dtTgl_d.Properties.Mask.BeepOnError = True
        Me.dtTgl_d.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.dtTgl_d.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dtTgl_d.Properties.MaxLength = 30
        Me.dtTgl_d.Size = New System.Drawing.Size(116, 20)
        Me.dtTgl_d.TabIndex = 22
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.SimpleButton2)
        Me.PanelControl1.Controls.Add(Me.SimpleButton1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl1.Location = New System.Drawing.Point(2, 493)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(1000, 40)
        Me.PanelControl1.TabIndex = 29
        '
        'SimpleButton2
        '
        Me.SimpleButton2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleButton2.Appearance.Options.UseFont = True
        Me.SimpleButton2.ImageOptions.Image = CType(resources.GetObject("SimpleButton2.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton2.Location = New System.Drawing.Point(94, 5)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(87, 29)
        Me.SimpleButton2.TabIndex = 1
        Me.SimpleButton2.TabStop = False
        Me.SimpleButton2.Text = "&Keluar"
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleButton1.Appearance.Options.UseFont = True
        Me.SimpleButton1.ImageOptions.Image = CType(resources.GetObject("SimpleButton1.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton1.Location = New System.Drawing.Point(5, 5)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(87, 29)
        Me.SimpleButton1.TabIndex = 0
        Me.SimpleButton1.TabStop = False
        Me.SimpleButton1.Text = "&Hapus"
        '
        'CheckEdit47
        '
        Me.CheckEdit47.Location = New System.Drawing.Point(295, 74)
        Me.CheckEdit47.Name = "CheckEdit47"
        Me.CheckEdit47.Properties.Caption = "Proses Bundle"
        Me.CheckEdit47.Size = New System.Drawing.Size(119, 19)
        Me.CheckEdit47.TabIndex = 68
        Me.CheckEdit47.Visible = False
        '
        'frmHapusData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1004, 535)
        Me.Controls.Add(Me.GroupControl1)
        Me.KeyPreview = True
        Me.Name = "frmHapusData"
        Me.Text = "Hapus Data"
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.CheckEdit44.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit34.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit33.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.PanelControl2.PerformLayout()
        CType(Me.CheckEdit11.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit10.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit9.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit8.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl4.ResumeLayout(False)
        Me.PanelControl4.PerformLayout()
        CType(Me.CheckEdit53.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit42.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit41.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit40.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit39.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit38.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit37.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit36.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit43.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        Me.PanelControl3.PerformLayout()
        CType(Me.CheckEdit46.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit45.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit35.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit32.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit31.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit30.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit29.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit28.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit27.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit26.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit25.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit24.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit23.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit22.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit21.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit20.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit19.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit18.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit17.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit16.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit15.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit14.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit13.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit12.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        CType(Me.dtTgl_s.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl_s.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl_d.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl_d.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.CheckEdit47.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BackstageViewTabItem1 As DevExpress.XtraBars.Ribbon.BackstageViewTabItem
    Friend WithEvents BackstageViewTabItem2 As DevExpress.XtraBars.Ribbon.BackstageViewTabItem
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dtTgl_s As DevExpress.XtraEditors.DateEdit
    Friend WithEvents dtTgl_d As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupControl3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents CheckEdit1 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit2 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CheckEdit11 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit10 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit9 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit8 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit7 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit6 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit5 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit4 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit3 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit22 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit21 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit20 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit19 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit18 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit17 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit16 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit15 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit14 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit13 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit12 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit27 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit26 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit25 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit24 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit23 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit32 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit31 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit30 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit29 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit28 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit34 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit33 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit35 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents PanelControl4 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents CheckEdit53 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit42 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit41 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit40 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit39 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit38 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit37 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit36 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit43 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CheckEdit44 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit45 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit46 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit47 As DevExpress.XtraEditors.CheckEdit
End Class
