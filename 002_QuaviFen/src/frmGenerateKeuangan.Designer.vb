<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGenerateKeuangan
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
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.dtTgl_d = New DevExpress.XtraEditors.DateEdit()
        Me.dtTgl_s = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.chkALL = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit6 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit5 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit3 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit2 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit1 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit0 = New DevExpress.XtraEditors.CheckEdit()
        Me.txtNamaTipeBayar6 = New DevExpress.XtraEditors.TextEdit()
        Me.txtTipeBayar1 = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtTipeBayar6 = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNamaTipeBayar1 = New DevExpress.XtraEditors.TextEdit()
        Me.txtNamaTipeBayar5 = New DevExpress.XtraEditors.TextEdit()
        Me.txtTipeBayar2 = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtTipeBayar5 = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNamaTipeBayar2 = New DevExpress.XtraEditors.TextEdit()
        Me.txtNamaTipeBayar4 = New DevExpress.XtraEditors.TextEdit()
        Me.txtTipeBayar3 = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtTipeBayar4 = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNamaTipeBayar3 = New DevExpress.XtraEditors.TextEdit()
        Me.MemoEdit1 = New DevExpress.XtraEditors.MemoEdit()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton3 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        CType(Me.dtTgl_d.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl_d.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl_s.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl_s.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.chkALL.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit0.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaTipeBayar6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTipeBayar1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTipeBayar6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaTipeBayar1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaTipeBayar5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTipeBayar2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTipeBayar5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaTipeBayar2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaTipeBayar4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTipeBayar3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTipeBayar4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaTipeBayar3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MemoEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.AppearanceCaption.ForeColor = System.Drawing.Color.Black
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.AppearanceCaption.Options.UseForeColor = True
        Me.GroupControl1.Controls.Add(Me.SplitContainerControl1)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(985, 570)
        Me.GroupControl1.TabIndex = 2
        Me.GroupControl1.Text = "Auto Generate Keuangan"
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Location = New System.Drawing.Point(2, 21)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.PanelControl1)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.MemoEdit1)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.PanelControl2)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(981, 547)
        Me.SplitContainerControl1.SplitterPosition = 349
        Me.SplitContainerControl1.TabIndex = 30
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.GroupControl3)
        Me.PanelControl1.Controls.Add(Me.GroupControl2)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(349, 547)
        Me.PanelControl1.TabIndex = 0
        '
        'GroupControl3
        '
        Me.GroupControl3.Controls.Add(Me.dtTgl_d)
        Me.GroupControl3.Controls.Add(Me.dtTgl_s)
        Me.GroupControl3.Controls.Add(Me.LabelControl3)
        Me.GroupControl3.Controls.Add(Me.LabelControl6)
        Me.GroupControl3.Controls.Add(Me.LabelControl5)
        Me.GroupControl3.Controls.Add(Me.LabelControl2)
        Me.GroupControl3.Location = New System.Drawing.Point(10, 9)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(329, 75)
        Me.GroupControl3.TabIndex = 79
        Me.GroupControl3.Text = "TANGGAL :"
        '
        'dtTgl_d
        '
        Me.dtTgl_d.EditValue = ""
        Me.dtTgl_d.Location = New System.Drawing.Point(135, 26)
        Me.dtTgl_d.Name = "dtTgl_d"
        Me.dtTgl_d.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtTgl_d.Properties.Appearance.Options.UseFont = True
        Me.dtTgl_d.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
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
        Me.dtTgl_d.Size = New System.Drawing.Size(132, 20)
        Me.dtTgl_d.TabIndex = 31
        '
        'dtTgl_s
        '
        Me.dtTgl_s.EditValue = ""
        Me.dtTgl_s.Location = New System.Drawing.Point(135, 49)
        Me.dtTgl_s.Name = "dtTgl_s"
        Me.dtTgl_s.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtTgl_s.Properties.Appearance.Options.UseFont = True
        Me.dtTgl_s.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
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
        Me.dtTgl_s.Size = New System.Drawing.Size(132, 20)
        Me.dtTgl_s.TabIndex = 32
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Appearance.Options.UseForeColor = True
        Me.LabelControl3.Location = New System.Drawing.Point(115, 52)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl3.TabIndex = 36
        Me.LabelControl3.Text = ":"
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.Appearance.Options.UseForeColor = True
        Me.LabelControl6.Location = New System.Drawing.Point(15, 29)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(71, 14)
        Me.LabelControl6.TabIndex = 33
        Me.LabelControl6.Text = "Dari Tanggal "
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Appearance.Options.UseForeColor = True
        Me.LabelControl5.Location = New System.Drawing.Point(15, 52)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(64, 14)
        Me.LabelControl5.TabIndex = 34
        Me.LabelControl5.Text = "s/d Tanggal"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Appearance.Options.UseForeColor = True
        Me.LabelControl2.Location = New System.Drawing.Point(115, 29)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl2.TabIndex = 35
        Me.LabelControl2.Text = ":"
        '
        'GroupControl2
        '
        Me.GroupControl2.Controls.Add(Me.chkALL)
        Me.GroupControl2.Controls.Add(Me.CheckEdit6)
        Me.GroupControl2.Controls.Add(Me.CheckEdit5)
        Me.GroupControl2.Controls.Add(Me.CheckEdit3)
        Me.GroupControl2.Controls.Add(Me.CheckEdit2)
        Me.GroupControl2.Controls.Add(Me.CheckEdit1)
        Me.GroupControl2.Controls.Add(Me.CheckEdit0)
        Me.GroupControl2.Controls.Add(Me.txtNamaTipeBayar6)
        Me.GroupControl2.Controls.Add(Me.txtTipeBayar1)
        Me.GroupControl2.Controls.Add(Me.txtTipeBayar6)
        Me.GroupControl2.Controls.Add(Me.txtNamaTipeBayar1)
        Me.GroupControl2.Controls.Add(Me.txtNamaTipeBayar5)
        Me.GroupControl2.Controls.Add(Me.txtTipeBayar2)
        Me.GroupControl2.Controls.Add(Me.txtTipeBayar5)
        Me.GroupControl2.Controls.Add(Me.txtNamaTipeBayar2)
        Me.GroupControl2.Controls.Add(Me.txtNamaTipeBayar4)
        Me.GroupControl2.Controls.Add(Me.txtTipeBayar3)
        Me.GroupControl2.Controls.Add(Me.txtTipeBayar4)
        Me.GroupControl2.Controls.Add(Me.txtNamaTipeBayar3)
        Me.GroupControl2.Location = New System.Drawing.Point(10, 90)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(329, 368)
        Me.GroupControl2.TabIndex = 78
        Me.GroupControl2.Text = "MODUL :"
        '
        'chkALL
        '
        Me.chkALL.Location = New System.Drawing.Point(11, 27)
        Me.chkALL.Name = "chkALL"
        Me.chkALL.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkALL.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.chkALL.Properties.Appearance.Options.UseFont = True
        Me.chkALL.Properties.Appearance.Options.UseForeColor = True
        Me.chkALL.Properties.Caption = "Centang Semua"
        Me.chkALL.Size = New System.Drawing.Size(224, 19)
        Me.chkALL.TabIndex = 63
        '
        'CheckEdit6
        '
        Me.CheckEdit6.Location = New System.Drawing.Point(11, 316)
        Me.CheckEdit6.Name = "CheckEdit6"
        Me.CheckEdit6.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit6.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit6.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit6.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit6.Properties.Caption = "6. REFUND PENJUALAN"
        Me.CheckEdit6.Size = New System.Drawing.Size(224, 19)
        Me.CheckEdit6.TabIndex = 57
        '
        'CheckEdit5
        '
        Me.CheckEdit5.Location = New System.Drawing.Point(11, 263)
        Me.CheckEdit5.Name = "CheckEdit5"
        Me.CheckEdit5.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit5.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit5.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit5.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit5.Properties.Caption = "5. REFUND PEMBELIAN"
        Me.CheckEdit5.Size = New System.Drawing.Size(224, 19)
        Me.CheckEdit5.TabIndex = 56
        '
        'CheckEdit3
        '
        Me.CheckEdit3.Location = New System.Drawing.Point(11, 210)
        Me.CheckEdit3.Name = "CheckEdit3"
        Me.CheckEdit3.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit3.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit3.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit3.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit3.Properties.Caption = "4. RETUR PENJUALAN"
        Me.CheckEdit3.Size = New System.Drawing.Size(224, 19)
        Me.CheckEdit3.TabIndex = 55
        '
        'CheckEdit2
        '
        Me.CheckEdit2.Location = New System.Drawing.Point(11, 157)
        Me.CheckEdit2.Name = "CheckEdit2"
        Me.CheckEdit2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit2.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit2.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit2.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit2.Properties.Caption = "3. RETUR PEMBELIAN"
        Me.CheckEdit2.Size = New System.Drawing.Size(224, 19)
        Me.CheckEdit2.TabIndex = 54
        '
        'CheckEdit1
        '
        Me.CheckEdit1.Location = New System.Drawing.Point(11, 104)
        Me.CheckEdit1.Name = "CheckEdit1"
        Me.CheckEdit1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit1.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit1.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit1.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit1.Properties.Caption = "2. PENJUALAN"
        Me.CheckEdit1.Size = New System.Drawing.Size(224, 19)
        Me.CheckEdit1.TabIndex = 53
        '
        'CheckEdit0
        '
        Me.CheckEdit0.Location = New System.Drawing.Point(11, 52)
        Me.CheckEdit0.Name = "CheckEdit0"
        Me.CheckEdit0.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit0.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit0.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit0.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit0.Properties.Caption = "1. PEMBELIAN"
        Me.CheckEdit0.Size = New System.Drawing.Size(224, 19)
        Me.CheckEdit0.TabIndex = 52
        '
        'txtNamaTipeBayar6
        '
        Me.txtNamaTipeBayar6.Enabled = False
        Me.txtNamaTipeBayar6.Location = New System.Drawing.Point(102, 339)
        Me.txtNamaTipeBayar6.Name = "txtNamaTipeBayar6"
        Me.txtNamaTipeBayar6.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaTipeBayar6.Properties.Appearance.Options.UseFont = True
        Me.txtNamaTipeBayar6.Properties.MaxLength = 20
        Me.txtNamaTipeBayar6.Properties.ReadOnly = True
        Me.txtNamaTipeBayar6.Size = New System.Drawing.Size(212, 20)
        Me.txtNamaTipeBayar6.TabIndex = 71
        Me.txtNamaTipeBayar6.TabStop = False
        '
        'txtTipeBayar1
        '
        Me.txtTipeBayar1.EditValue = ""
        Me.txtTipeBayar1.Enabled = False
        Me.txtTipeBayar1.Location = New System.Drawing.Point(31, 74)
        Me.txtTipeBayar1.Name = "txtTipeBayar1"
        Me.txtTipeBayar1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipeBayar1.Properties.Appearance.Options.UseFont = True
        Me.txtTipeBayar1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtTipeBayar1.Properties.MaxLength = 2
        Me.txtTipeBayar1.Size = New System.Drawing.Size(65, 20)
        Me.txtTipeBayar1.TabIndex = 58
        Me.txtTipeBayar1.TabStop = False
        '
        'txtTipeBayar6
        '
        Me.txtTipeBayar6.EditValue = ""
        Me.txtTipeBayar6.Enabled = False
        Me.txtTipeBayar6.Location = New System.Drawing.Point(31, 339)
        Me.txtTipeBayar6.Name = "txtTipeBayar6"
        Me.txtTipeBayar6.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipeBayar6.Properties.Appearance.Options.UseFont = True
        Me.txtTipeBayar6.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtTipeBayar6.Properties.MaxLength = 2
        Me.txtTipeBayar6.Size = New System.Drawing.Size(65, 20)
        Me.txtTipeBayar6.TabIndex = 70
        Me.txtTipeBayar6.TabStop = False
        '
        'txtNamaTipeBayar1
        '
        Me.txtNamaTipeBayar1.Enabled = False
        Me.txtNamaTipeBayar1.Location = New System.Drawing.Point(102, 74)
        Me.txtNamaTipeBayar1.Name = "txtNamaTipeBayar1"
        Me.txtNamaTipeBayar1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaTipeBayar1.Properties.Appearance.Options.UseFont = True
        Me.txtNamaTipeBayar1.Properties.MaxLength = 20
        Me.txtNamaTipeBayar1.Properties.ReadOnly = True
        Me.txtNamaTipeBayar1.Size = New System.Drawing.Size(212, 20)
        Me.txtNamaTipeBayar1.TabIndex = 60
        Me.txtNamaTipeBayar1.TabStop = False
        '
        'txtNamaTipeBayar5
        '
        Me.txtNamaTipeBayar5.Enabled = False
        Me.txtNamaTipeBayar5.Location = New System.Drawing.Point(102, 286)
        Me.txtNamaTipeBayar5.Name = "txtNamaTipeBayar5"
        Me.txtNamaTipeBayar5.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaTipeBayar5.Properties.Appearance.Options.UseFont = True
        Me.txtNamaTipeBayar5.Properties.MaxLength = 20
        Me.txtNamaTipeBayar5.Properties.ReadOnly = True
        Me.txtNamaTipeBayar5.Size = New System.Drawing.Size(212, 20)
        Me.txtNamaTipeBayar5.TabIndex = 69
        Me.txtNamaTipeBayar5.TabStop = False
        '
        'txtTipeBayar2
        '
        Me.txtTipeBayar2.EditValue = ""
        Me.txtTipeBayar2.Enabled = False
        Me.txtTipeBayar2.Location = New System.Drawing.Point(31, 127)
        Me.txtTipeBayar2.Name = "txtTipeBayar2"
        Me.txtTipeBayar2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipeBayar2.Properties.Appearance.Options.UseFont = True
        Me.txtTipeBayar2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtTipeBayar2.Properties.MaxLength = 2
        Me.txtTipeBayar2.Size = New System.Drawing.Size(65, 20)
        Me.txtTipeBayar2.TabIndex = 61
        Me.txtTipeBayar2.TabStop = False
        '
        'txtTipeBayar5
        '
        Me.txtTipeBayar5.EditValue = ""
        Me.txtTipeBayar5.Enabled = False
        Me.txtTipeBayar5.Location = New System.Drawing.Point(31, 286)
        Me.txtTipeBayar5.Name = "txtTipeBayar5"
        Me.txtTipeBayar5.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipeBayar5.Properties.Appearance.Options.UseFont = True
        Me.txtTipeBayar5.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtTipeBayar5.Properties.MaxLength = 2
        Me.txtTipeBayar5.Size = New System.Drawing.Size(65, 20)
        Me.txtTipeBayar5.TabIndex = 68
        Me.txtTipeBayar5.TabStop = False
        '
        'txtNamaTipeBayar2
        '
        Me.txtNamaTipeBayar2.Enabled = False
        Me.txtNamaTipeBayar2.Location = New System.Drawing.Point(102, 127)
        Me.txtNamaTipeBayar2.Name = "txtNamaTipeBayar2"
        Me.txtNamaTipeBayar2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaTipeBayar2.Properties.Appearance.Options.UseFont = True
        Me.txtNamaTipeBayar2.Properties.MaxLength = 20
        Me.txtNamaTipeBayar2.Properties.ReadOnly = True
        Me.txtNamaTipeBayar2.Size = New System.Drawing.Size(212, 20)
        Me.txtNamaTipeBayar2.TabIndex = 62
        Me.txtNamaTipeBayar2.TabStop = False
        '
        'txtNamaTipeBayar4
        '
        Me.txtNamaTipeBayar4.Enabled = False
        Me.txtNamaTipeBayar4.Location = New System.Drawing.Point(102, 233)
        Me.txtNamaTipeBayar4.Name = "txtNamaTipeBayar4"
        Me.txtNamaTipeBayar4.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaTipeBayar4.Properties.Appearance.Options.UseFont = True
        Me.txtNamaTipeBayar4.Properties.MaxLength = 20
        Me.txtNamaTipeBayar4.Properties.ReadOnly = True
        Me.txtNamaTipeBayar4.Size = New System.Drawing.Size(212, 20)
        Me.txtNamaTipeBayar4.TabIndex = 67
        Me.txtNamaTipeBayar4.TabStop = False
        '
        'txtTipeBayar3
        '
        Me.txtTipeBayar3.EditValue = ""
        Me.txtTipeBayar3.Enabled = False
        Me.txtTipeBayar3.Location = New System.Drawing.Point(31, 180)
        Me.txtTipeBayar3.Name = "txtTipeBayar3"
        Me.txtTipeBayar3.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipeBayar3.Properties.Appearance.Options.UseFont = True
        Me.txtTipeBayar3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtTipeBayar3.Properties.MaxLength = 2
        Me.txtTipeBayar3.Size = New System.Drawing.Size(65, 20)
        Me.txtTipeBayar3.TabIndex = 64
        Me.txtTipeBayar3.TabStop = False
        '
        'txtTipeBayar4
        '
        Me.txtTipeBayar4.EditValue = ""
        Me.txtTipeBayar4.Enabled = False
        Me.txtTipeBayar4.Location = New System.Drawing.Point(31, 233)
        Me.txtTipeBayar4.Name = "txtTipeBayar4"
        Me.txtTipeBayar4.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipeBayar4.Properties.Appearance.Options.UseFont = True
        Me.txtTipeBayar4.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtTipeBayar4.Properties.MaxLength = 2
        Me.txtTipeBayar4.Size = New System.Drawing.Size(65, 20)
        Me.txtTipeBayar4.TabIndex = 66
        Me.txtTipeBayar4.TabStop = False
        '
        'txtNamaTipeBayar3
        '
        Me.txtNamaTipeBayar3.Enabled = False
        Me.txtNamaTipeBayar3.Location = New System.Drawing.Point(102, 180)
        Me.txtNamaTipeBayar3.Name = "txtNamaTipeBayar3"
        Me.txtNamaTipeBayar3.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaTipeBayar3.Properties.Appearance.Options.UseFont = True
        Me.txtNamaTipeBayar3.Properties.MaxLength = 20
        Me.txtNamaTipeBayar3.Properties.ReadOnly = True
        Me.txtNamaTipeBayar3.Size = New System.Drawing.Size(212, 20)
        Me.txtNamaTipeBayar3.TabIndex = 65
        Me.txtNamaTipeBayar3.TabStop = False
        '
        'MemoEdit1
        '
        Me.MemoEdit1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MemoEdit1.EditValue = ""
        Me.MemoEdit1.Location = New System.Drawing.Point(0, 0)
        Me.MemoEdit1.Name = "MemoEdit1"
        Me.MemoEdit1.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.MemoEdit1.Properties.Appearance.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MemoEdit1.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.MemoEdit1.Properties.Appearance.Options.UseBackColor = True
        Me.MemoEdit1.Properties.Appearance.Options.UseFont = True
        Me.MemoEdit1.Properties.Appearance.Options.UseForeColor = True
        Me.MemoEdit1.Properties.ReadOnly = True
        Me.MemoEdit1.Properties.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.MemoEdit1.Size = New System.Drawing.Size(627, 519)
        Me.MemoEdit1.TabIndex = 7
        '
        'PanelControl2
        '
        Me.PanelControl2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl2.Controls.Add(Me.SimpleButton3)
        Me.PanelControl2.Controls.Add(Me.SimpleButton2)
        Me.PanelControl2.Controls.Add(Me.SimpleButton1)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl2.Location = New System.Drawing.Point(0, 519)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(627, 28)
        Me.PanelControl2.TabIndex = 8
        '
        'SimpleButton3
        '
        Me.SimpleButton3.Dock = System.Windows.Forms.DockStyle.Left
        Me.SimpleButton3.Location = New System.Drawing.Point(228, 0)
        Me.SimpleButton3.Name = "SimpleButton3"
        Me.SimpleButton3.Size = New System.Drawing.Size(114, 28)
        Me.SimpleButton3.TabIndex = 1
        Me.SimpleButton3.Text = "Keluar - Esc"
        '
        'SimpleButton2
        '
        Me.SimpleButton2.Dock = System.Windows.Forms.DockStyle.Left
        Me.SimpleButton2.Location = New System.Drawing.Point(114, 0)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(114, 28)
        Me.SimpleButton2.TabIndex = 0
        Me.SimpleButton2.Text = "Export ke Notepad"
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleButton1.Appearance.Options.UseFont = True
        Me.SimpleButton1.Dock = System.Windows.Forms.DockStyle.Left
        Me.SimpleButton1.Location = New System.Drawing.Point(0, 0)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(114, 28)
        Me.SimpleButton1.TabIndex = 0
        Me.SimpleButton1.TabStop = False
        Me.SimpleButton1.Text = "Proses"
        '
        'frmGenerateKeuangan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(985, 570)
        Me.Controls.Add(Me.GroupControl1)
        Me.KeyPreview = True
        Me.Name = "frmGenerateKeuangan"
        Me.Text = "Auto Generate Keuangan"
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        Me.GroupControl3.PerformLayout()
        CType(Me.dtTgl_d.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl_d.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl_s.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl_s.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        CType(Me.chkALL.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit0.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaTipeBayar6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTipeBayar1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTipeBayar6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaTipeBayar1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaTipeBayar5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTipeBayar2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTipeBayar5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaTipeBayar2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaTipeBayar4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTipeBayar3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTipeBayar4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaTipeBayar3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MemoEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents GroupControl3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents dtTgl_d As DevExpress.XtraEditors.DateEdit
    Friend WithEvents dtTgl_s As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents chkALL As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit6 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit5 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit3 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit2 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit1 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit0 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents txtNamaTipeBayar6 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtTipeBayar1 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtTipeBayar6 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtNamaTipeBayar1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtNamaTipeBayar5 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtTipeBayar2 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtTipeBayar5 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtNamaTipeBayar2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtNamaTipeBayar4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtTipeBayar3 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtTipeBayar4 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtNamaTipeBayar3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents MemoEdit1 As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents SimpleButton3 As DevExpress.XtraEditors.SimpleButton
End Class
