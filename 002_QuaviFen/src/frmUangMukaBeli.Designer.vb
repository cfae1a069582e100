<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUangMukaBeli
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUangMukaBeli))
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaTipeBayar2 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl()
        Me.txtTipeBayar2 = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtKet4 = New DevExpress.XtraEditors.TextEdit()
        Me.txtKet3 = New DevExpress.XtraEditors.TextEdit()
        Me.txtKet2 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.txtKet = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaTipeBayar = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.txtTipeBayar = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNamaToko = New DevExpress.XtraEditors.TextEdit()
        Me.lblToko = New DevExpress.XtraEditors.LabelControl()
        Me.txtToko = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.txtSaldo = New DevExpress.XtraEditors.SpinEdit()
        Me.txtNamaSupp = New DevExpress.XtraEditors.TextEdit()
        Me.txtFaktur = New DevExpress.XtraEditors.TextEdit()
        Me.txtRef = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.dtTgl = New DevExpress.XtraEditors.DateEdit()
        Me.txtSupp = New DevExpress.XtraEditors.ButtonEdit()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.cmdCetak = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdKeluar = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdTabel = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSimpan = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdHapus = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdUbah = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdTambah = New DevExpress.XtraEditors.SimpleButton()
        Me.PanelCetak = New DevExpress.XtraEditors.GroupControl()
        Me.panelMedia = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl29 = New DevExpress.XtraEditors.LabelControl()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.txtNamaTipeBayar2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTipeBayar2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKet4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKet3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKet2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKet.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaTipeBayar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTipeBayar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaToko.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtToko.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSaldo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaSupp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFaktur.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRef.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSupp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.PanelCetak, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelCetak.SuspendLayout()
        CType(Me.panelMedia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelMedia.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = CType(resources.GetObject("GroupControl1.AppearanceCaption.Font"), System.Drawing.Font)
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.PanelControl1)
        resources.ApplyResources(Me.GroupControl1, "GroupControl1")
        Me.GroupControl1.Name = "GroupControl1"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.LabelControl18)
        Me.PanelControl1.Controls.Add(Me.txtNamaTipeBayar2)
        Me.PanelControl1.Controls.Add(Me.LabelControl19)
        Me.PanelControl1.Controls.Add(Me.txtTipeBayar2)
        Me.PanelControl1.Controls.Add(Me.txtKet4)
        Me.PanelControl1.Controls.Add(Me.txtKet3)
        Me.PanelControl1.Controls.Add(Me.txtKet2)
        Me.PanelControl1.Controls.Add(Me.LabelControl16)
        Me.PanelControl1.Controls.Add(Me.txtKet)
        Me.PanelControl1.Controls.Add(Me.LabelControl15)
        Me.PanelControl1.Controls.Add(Me.LabelControl14)
        Me.PanelControl1.Controls.Add(Me.LabelControl13)
        Me.PanelControl1.Controls.Add(Me.LabelControl12)
        Me.PanelControl1.Controls.Add(Me.LabelControl11)
        Me.PanelControl1.Controls.Add(Me.LabelControl10)
        Me.PanelControl1.Controls.Add(Me.LabelControl9)
        Me.PanelControl1.Controls.Add(Me.LabelControl8)
        Me.PanelControl1.Controls.Add(Me.LabelControl6)
        Me.PanelControl1.Controls.Add(Me.LabelControl7)
        Me.PanelControl1.Controls.Add(Me.txtNamaTipeBayar)
        Me.PanelControl1.Controls.Add(Me.LabelControl4)
        Me.PanelControl1.Controls.Add(Me.txtTipeBayar)
        Me.PanelControl1.Controls.Add(Me.txtNamaToko)
        Me.PanelControl1.Controls.Add(Me.lblToko)
        Me.PanelControl1.Controls.Add(Me.txtToko)
        Me.PanelControl1.Controls.Add(Me.LabelControl17)
        Me.PanelControl1.Controls.Add(Me.txtSaldo)
        Me.PanelControl1.Controls.Add(Me.txtNamaSupp)
        Me.PanelControl1.Controls.Add(Me.txtFaktur)
        Me.PanelControl1.Controls.Add(Me.txtRef)
        Me.PanelControl1.Controls.Add(Me.LabelControl1)
        Me.PanelControl1.Controls.Add(Me.LabelControl5)
        Me.PanelControl1.Controls.Add(Me.LabelControl2)
        Me.PanelControl1.Controls.Add(Me.LabelControl3)
        Me.PanelControl1.Controls.Add(Me.dtTgl)
        Me.PanelControl1.Controls.Add(Me.txtSupp)
        resources.ApplyResources(Me.PanelControl1, "PanelControl1")
        Me.PanelControl1.Name = "PanelControl1"
        '
        'LabelControl18
        '
        Me.LabelControl18.Appearance.Font = CType(resources.GetObject("LabelControl18.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl18.Appearance.ForeColor = CType(resources.GetObject("LabelControl18.Appearance.ForeColor"), System.Drawing.Color)
        Me.LabelControl18.Appearance.Options.UseFont = True
        Me.LabelControl18.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me.LabelControl18, "LabelControl18")
        Me.LabelControl18.Name = "LabelControl18"
        '
        'txtNamaTipeBayar2
        '
        resources.ApplyResources(Me.txtNamaTipeBayar2, "txtNamaTipeBayar2")
        Me.txtNamaTipeBayar2.Name = "txtNamaTipeBayar2"
        Me.txtNamaTipeBayar2.Properties.Appearance.Font = CType(resources.GetObject("txtNamaTipeBayar2.Properties.Appearance.Font"), System.Drawing.Font)
        Me.txtNamaTipeBayar2.Properties.Appearance.ForeColor = CType(resources.GetObject("txtNamaTipeBayar2.Properties.Appearance.ForeColor"), System.Drawing.Color)
        Me.txtNamaTipeBayar2.Properties.Appearance.Options.UseFont = True
        Me.txtNamaTipeBayar2.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaTipeBayar2.Properties.MaxLength = 20
        Me.txtNamaTipeBayar2.Properties.ReadOnly = True
        Me.txtNamaTipeBayar2.TabStop = False
        '
        'LabelControl19
        '
        Me.LabelControl19.Appearance.Font = CType(resources.GetObject("LabelControl19.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl19.Appearance.ForeColor = CType(resources.GetObject("LabelControl19.Appearance.ForeColor"), System.Drawing.Color)
        Me.LabelControl19.Appearance.Options.UseFont = True
        Me.LabelControl19.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me.LabelControl19, "LabelControl19")
        Me.LabelControl19.Name = "LabelControl19"
        '
        'txtTipeBayar2
        '
        resources.ApplyResources(Me.txtTipeBayar2, "txtTipeBayar2")
        Me.txtTipeBayar2.Name = "txtTipeBayar2"
        Me.txtTipeBayar2.Properties.Appearance.Font = CType(resources.GetObject("txtTipeBayar2.Properties.Appearance.Font"), System.Drawing.Font)
        Me.txtTipeBayar2.Properties.Appearance.ForeColor = CType(resources.GetObject("txtTipeBayar2.Properties.Appearance.ForeColor"), System.Drawing.Color)
        Me.txtTipeBayar2.Properties.Appearance.Options.UseFont = True
        Me.txtTipeBayar2.Properties.Appearance.Options.UseForeColor = True
        Me.txtTipeBayar2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtTipeBayar2.Properties.MaxLength = 2
        '
        'txtKet4
        '
        resources.ApplyResources(Me.txtKet4, "txtKet4")
        Me.txtKet4.Name = "txtKet4"
        Me.txtKet4.Properties.Appearance.Font = CType(resources.GetObject("txtKet4.Properties.Appearance.Font"), System.Drawing.Font)
        Me.txtKet4.Properties.Appearance.ForeColor = CType(resources.GetObject("txtKet4.Properties.Appearance.ForeColor"), System.Drawing.Color)
        Me.txtKet4.Properties.Appearance.Options.UseFont = True
        Me.txtKet4.Properties.Appearance.Options.UseForeColor = True
        Me.txtKet4.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtKet4.Properties.MaxLength = 50
        '
        'txtKet3
        '
        resources.ApplyResources(Me.txtKet3, "txtKet3")
        Me.txtKet3.Name = "txtKet3"
        Me.txtKet3.Properties.Appearance.Font = CType(resources.GetObject("txtKet3.Properties.Appearance.Font"), System.Drawing.Font)
        Me.txtKet3.Properties.Appearance.ForeColor = CType(resources.GetObject("txtKet3.Properties.Appearance.ForeColor"), System.Drawing.Color)
        Me.txtKet3.Properties.Appearance.Options.UseFont = True
        Me.txtKet3.Properties.Appearance.Options.UseForeColor = True
        Me.txtKet3.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtKet3.Properties.MaxLength = 50
        '
        'txtKet2
        '
        resources.ApplyResources(Me.txtKet2, "txtKet2")
        Me.txtKet2.Name = "txtKet2"
        Me.txtKet2.Properties.Appearance.Font = CType(resources.GetObject("txtKet2.Properties.Appearance.Font"), System.Drawing.Font)
        Me.txtKet2.Properties.Appearance.ForeColor = CType(resources.GetObject("txtKet2.Properties.Appearance.ForeColor"), System.Drawing.Color)
        Me.txtKet2.Properties.Appearance.Options.UseFont = True
        Me.txtKet2.Properties.Appearance.Options.UseForeColor = True
        Me.txtKet2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtKet2.Properties.MaxLength = 50
        '
        'LabelControl16
        '
        Me.LabelControl16.Appearance.Font = CType(resources.GetObject("LabelControl16.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl16.Appearance.ForeColor = CType(resources.GetObject("LabelControl16.Appearance.ForeColor"), System.Drawing.Color)
        Me.LabelControl16.Appearance.Options.UseFont = True
        Me.LabelControl16.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me.LabelControl16, "LabelControl16")
        Me.LabelControl16.Name = "LabelControl16"
        '
        'txtKet
        '
        resources.ApplyResources(Me.txtKet, "txtKet")
        Me.txtKet.Name = "txtKet"
        Me.txtKet.Properties.Appearance.Font = CType(resources.GetObject("txtKet.Properties.Appearance.Font"), System.Drawing.Font)
        Me.txtKet.Properties.Appearance.ForeColor = CType(resources.GetObject("txtKet.Properties.Appearance.ForeColor"), System.Drawing.Color)
        Me.txtKet.Properties.Appearance.Options.UseFont = True
        Me.txtKet.Properties.Appearance.Options.UseForeColor = True
        Me.txtKet.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtKet.Properties.MaxLength = 50
        '
        'LabelControl15
        '
        Me.LabelControl15.Appearance.Font = CType(resources.GetObject("LabelControl15.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl15.Appearance.ForeColor = CType(resources.GetObject("LabelControl15.Appearance.ForeColor"), System.Drawing.Color)
        Me.LabelControl15.Appearance.Options.UseFont = True
        Me.LabelControl15.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me.LabelControl15, "LabelControl15")
        Me.LabelControl15.Name = "LabelControl15"
        '
        'LabelControl14
        '
        Me.LabelControl14.Appearance.Font = CType(resources.GetObject("LabelControl14.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl14.Appearance.ForeColor = CType(resources.GetObject("LabelControl14.Appearance.ForeColor"), System.Drawing.Color)
        Me.LabelControl14.Appearance.Options.UseFont = True
        Me.LabelControl14.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me.LabelControl14, "LabelControl14")
        Me.LabelControl14.Name = "LabelControl14"
        '
        'LabelControl13
        '
        Me.LabelControl13.Appearance.Font = CType(resources.GetObject("LabelControl13.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl13.Appearance.ForeColor = CType(resources.GetObject("LabelControl13.Appearance.ForeColor"), System.Drawing.Color)
        Me.LabelControl13.Appearance.Options.UseFont = True
        Me.LabelControl13.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me.LabelControl13, "LabelControl13")
        Me.LabelControl13.Name = "LabelControl13"
        '
        'LabelControl12
        '
        Me.LabelControl12.Appearance.Font = CType(resources.GetObject("LabelControl12.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl12.Appearance.ForeColor = CType(resources.GetObject("LabelControl12.Appearance.ForeColor"), System.Drawing.Color)
        Me.LabelControl12.Appearance.Options.UseFont = True
        Me.LabelControl12.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me.LabelControl12, "LabelControl12")
        Me.LabelControl12.Name = "LabelControl12"
        '
        'LabelControl11
        '
        Me.LabelControl11.Appearance.Font = CType(resources.GetObject("LabelControl11.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl11.Appearance.ForeColor = CType(resources.GetObject("LabelControl11.Appearance.ForeColor"), System.Drawing.Color)
        Me.LabelControl11.Appearance.Options.UseFont = True
        Me.LabelControl11.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me.LabelControl11, "LabelControl11")
        Me.LabelControl11.Name = "LabelControl11"
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = CType(resources.GetObject("LabelControl10.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl10.Appearance.ForeColor = CType(resources.GetObject("LabelControl10.Appearance.ForeColor"), System.Drawing.Color)
        Me.LabelControl10.Appearance.Options.UseFont = True
        Me.LabelControl10.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me.LabelControl10, "LabelControl10")
        Me.LabelControl10.Name = "LabelControl10"
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = CType(resources.GetObject("LabelControl9.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl9.Appearance.ForeColor = CType(resources.GetObject("LabelControl9.Appearance.ForeColor"), System.Drawing.Color)
        Me.LabelControl9.Appearance.Options.UseFont = True
        Me.LabelControl9.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me.LabelControl9, "LabelControl9")
        Me.LabelControl9.Name = "LabelControl9"
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = CType(resources.GetObject("LabelControl8.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl8.Appearance.ForeColor = CType(resources.GetObject("LabelControl8.Appearance.ForeColor"), System.Drawing.Color)
        Me.LabelControl8.Appearance.Options.UseFont = True
        Me.LabelControl8.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me.LabelControl8, "LabelControl8")
        Me.LabelControl8.Name = "LabelControl8"
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = CType(resources.GetObject("LabelControl6.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl6.Appearance.ForeColor = CType(resources.GetObject("LabelControl6.Appearance.ForeColor"), System.Drawing.Color)
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me.LabelControl6, "LabelControl6")
        Me.LabelControl6.Name = "LabelControl6"
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = CType(resources.GetObject("LabelControl7.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl7.Appearance.ForeColor = CType(resources.GetObject("LabelControl7.Appearance.ForeColor"), System.Drawing.Color)
        Me.LabelControl7.Appearance.Options.UseFont = True
        Me.LabelControl7.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me.LabelControl7, "LabelControl7")
        Me.LabelControl7.Name = "LabelControl7"
        '
        'txtNamaTipeBayar
        '
        resources.ApplyResources(Me.txtNamaTipeBayar, "txtNamaTipeBayar")
        Me.txtNamaTipeBayar.Name = "txtNamaTipeBayar"
        Me.txtNamaTipeBayar.Properties.Appearance.Font = CType(resources.GetObject("txtNamaTipeBayar.Properties.Appearance.Font"), System.Drawing.Font)
        Me.txtNamaTipeBayar.Properties.Appearance.ForeColor = CType(resources.GetObject("txtNamaTipeBayar.Properties.Appearance.ForeColor"), System.Drawing.Color)
        Me.txtNamaTipeBayar.Properties.Appearance.Options.UseFont = True
        Me.txtNamaTipeBayar.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaTipeBayar.Properties.MaxLength = 20
        Me.txtNamaTipeBayar.Properties.ReadOnly = True
        Me.txtNamaTipeBayar.TabStop = False
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = CType(resources.GetObject("LabelControl4.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl4.Appearance.ForeColor = CType(resources.GetObject("LabelControl4.Appearance.ForeColor"), System.Drawing.Color)
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me.LabelControl4, "LabelControl4")
        Me.LabelControl4.Name = "LabelControl4"
        '
        'txtTipeBayar
        '
        resources.ApplyResources(Me.txtTipeBayar, "txtTipeBayar")
        Me.txtTipeBayar.Name = "txtTipeBayar"
        Me.txtTipeBayar.Properties.Appearance.Font = CType(resources.GetObject("txtTipeBayar.Properties.Appearance.Font"), System.Drawing.Font)
        Me.txtTipeBayar.Properties.Appearance.ForeColor = CType(resources.GetObject("txtTipeBayar.Properties.Appearance.ForeColor"), System.Drawing.Color)
        Me.txtTipeBayar.Properties.Appearance.Options.UseFont = True
        Me.txtTipeBayar.Properties.Appearance.Options.UseForeColor = True
        Me.txtTipeBayar.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtTipeBayar.Properties.MaxLength = 2
        '
        'txtNamaToko
        '
        resources.ApplyResources(Me.txtNamaToko, "txtNamaToko")
        Me.txtNamaToko.Name = "txtNamaToko"
        Me.txtNamaToko.Properties.Appearance.Font = CType(resources.GetObject("txtNamaToko.Properties.Appearance.Font"), System.Drawing.Font)
        Me.txtNamaToko.Properties.Appearance.ForeColor = CType(resources.GetObject("txtNamaToko.Properties.Appearance.ForeColor"), System.Drawing.Color)
        Me.txtNamaToko.Properties.Appearance.Options.UseFont = True
        Me.txtNamaToko.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaToko.Properties.MaxLength = 20
        Me.txtNamaToko.Properties.ReadOnly = True
        Me.txtNamaToko.TabStop = False
        '
        'lblToko
        '
        Me.lblToko.Appearance.Font = CType(resources.GetObject("lblToko.Appearance.Font"), System.Drawing.Font)
        Me.lblToko.Appearance.ForeColor = CType(resources.GetObject("lblToko.Appearance.ForeColor"), System.Drawing.Color)
        Me.lblToko.Appearance.Options.UseFont = True
        Me.lblToko.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me.lblToko, "lblToko")
        Me.lblToko.Name = "lblToko"
        '
        'txtToko
        '
        resources.ApplyResources(Me.txtToko, "txtToko")
        Me.txtToko.Name = "txtToko"
        Me.txtToko.Properties.Appearance.Font = CType(resources.GetObject("txtToko.Properties.Appearance.Font"), System.Drawing.Font)
        Me.txtToko.Properties.Appearance.ForeColor = CType(resources.GetObject("txtToko.Properties.Appearance.ForeColor"), System.Drawing.Color)
        Me.txtToko.Properties.Appearance.Options.UseFont = True
        Me.txtToko.Properties.Appearance.Options.UseForeColor = True
        Me.txtToko.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtToko.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtToko.Properties.MaxLength = 5
        '
        'LabelControl17
        '
        Me.LabelControl17.Appearance.Font = CType(resources.GetObject("LabelControl17.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl17.Appearance.ForeColor = CType(resources.GetObject("LabelControl17.Appearance.ForeColor"), System.Drawing.Color)
        Me.LabelControl17.Appearance.Options.UseFont = True
        Me.LabelControl17.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me.LabelControl17, "LabelControl17")
        Me.LabelControl17.Name = "LabelControl17"
        '
        'txtSaldo
        '
        resources.ApplyResources(Me.txtSaldo, "txtSaldo")
        Me.txtSaldo.Name = "txtSaldo"
        Me.txtSaldo.Properties.Appearance.Font = CType(resources.GetObject("txtSaldo.Properties.Appearance.Font"), System.Drawing.Font)
        Me.txtSaldo.Properties.Appearance.ForeColor = CType(resources.GetObject("txtSaldo.Properties.Appearance.ForeColor"), System.Drawing.Color)
        Me.txtSaldo.Properties.Appearance.Options.UseFont = True
        Me.txtSaldo.Properties.Appearance.Options.UseForeColor = True
        Me.txtSaldo.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtSaldo.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtSaldo.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtSaldo.Properties.MaxLength = 20
        Me.txtSaldo.Properties.NullText = resources.GetString("txtSaldo.Properties.NullText")
        '
        'txtNamaSupp
        '
        resources.ApplyResources(Me.txtNamaSupp, "txtNamaSupp")
        Me.txtNamaSupp.Name = "txtNamaSupp"
        Me.txtNamaSupp.Properties.Appearance.Font = CType(resources.GetObject("txtNamaSupp.Properties.Appearance.Font"), System.Drawing.Font)
        Me.txtNamaSupp.Properties.Appearance.ForeColor = CType(resources.GetObject("txtNamaSupp.Properties.Appearance.ForeColor"), System.Drawing.Color)
        Me.txtNamaSupp.Properties.Appearance.Options.UseFont = True
        Me.txtNamaSupp.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaSupp.Properties.MaxLength = 20
        Me.txtNamaSupp.Properties.ReadOnly = True
        Me.txtNamaSupp.TabStop = False
        '
        'txtFaktur
        '
        resources.ApplyResources(Me.txtFaktur, "txtFaktur")
        Me.txtFaktur.Name = "txtFaktur"
        Me.txtFaktur.Properties.Appearance.Font = CType(resources.GetObject("txtFaktur.Properties.Appearance.Font"), System.Drawing.Font)
        Me.txtFaktur.Properties.Appearance.ForeColor = CType(resources.GetObject("txtFaktur.Properties.Appearance.ForeColor"), System.Drawing.Color)
        Me.txtFaktur.Properties.Appearance.Options.UseFont = True
        Me.txtFaktur.Properties.Appearance.Options.UseForeColor = True
        Me.txtFaktur.Properties.MaxLength = 2
        Me.txtFaktur.Properties.ReadOnly = True
        Me.txtFaktur.TabStop = False
        '
        'txtRef
        '
        resources.ApplyResources(Me.txtRef, "txtRef")
        Me.txtRef.Name = "txtRef"
        Me.txtRef.Properties.Appearance.Font = CType(resources.GetObject("txtRef.Properties.Appearance.Font"), System.Drawing.Font)
        Me.txtRef.Properties.Appearance.ForeColor = CType(resources.GetObject("txtRef.Properties.Appearance.ForeColor"), System.Drawing.Color)
        Me.txtRef.Properties.Appearance.Options.UseFont = True
        Me.txtRef.Properties.Appearance.Options.UseForeColor = True
        Me.txtRef.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRef.Properties.MaxLength = 20
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = CType(resources.GetObject("LabelControl1.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl1.Appearance.ForeColor = CType(resources.GetObject("LabelControl1.Appearance.ForeColor"), System.Drawing.Color)
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me.LabelControl1, "LabelControl1")
        Me.LabelControl1.Name = "LabelControl1"
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = CType(resources.GetObject("LabelControl5.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl5.Appearance.ForeColor = CType(resources.GetObject("LabelControl5.Appearance.ForeColor"), System.Drawing.Color)
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me.LabelControl5, "LabelControl5")
        Me.LabelControl5.Name = "LabelControl5"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = CType(resources.GetObject("LabelControl2.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl2.Appearance.ForeColor = CType(resources.GetObject("LabelControl2.Appearance.ForeColor"), System.Drawing.Color)
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me.LabelControl2, "LabelControl2")
        Me.LabelControl2.Name = "LabelControl2"
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = CType(resources.GetObject("LabelControl3.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl3.Appearance.ForeColor = CType(resources.GetObject("LabelControl3.Appearance.ForeColor"), System.Drawing.Color)
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me.LabelControl3, "LabelControl3")
        Me.LabelControl3.Name = "LabelControl3"
        '
        'dtTgl
        '
        resources.ApplyResources(Me.dtTgl, "dtTgl")
        Me.dtTgl.Name = "dtTgl"
        Me.dtTgl.Properties.Appearance.Font = CType(resources.GetObject("dtTgl.Properties.Appearance.Font"), System.Drawing.Font)
        Me.dtTgl.Properties.Appearance.ForeColor = CType(resources.GetObject("dtTgl.Properties.Appearance.ForeColor"), System.Drawing.Color)
        Me.dtTgl.Properties.Appearance.Options.UseFont = True
        Me.dtTgl.Properties.Appearance.Options.UseForeColor = True
        Me.dtTgl.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("dtTgl.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.dtTgl.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtTgl.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F2)
        Me.dtTgl.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.dtTgl.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.dtTgl.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.dtTgl.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.dtTgl.Properties.Mask.AutoComplete = CType(resources.GetObject("dtTgl.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.dtTgl.Properties.Mask.BeepOnError = CType(resources.GetObject("dtTgl.Properties.Mask.BeepOnError"), Boolean)
        Me.dtTgl.Properties.Mask.EditMask = resources.GetString("dtTgl.Properties.Mask.EditMask")
        Me.dtTgl.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("dtTgl.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.dtTgl.Properties.MaxLength = 30
        '
        'txtSupp
        '
        resources.ApplyResources(Me.txtSupp, "txtSupp")
        Me.txtSupp.Name = "txtSupp"
        Me.txtSupp.Properties.Appearance.Font = CType(resources.GetObject("txtSupp.Properties.Appearance.Font"), System.Drawing.Font)
        Me.txtSupp.Properties.Appearance.ForeColor = CType(resources.GetObject("txtSupp.Properties.Appearance.ForeColor"), System.Drawing.Color)
        Me.txtSupp.Properties.Appearance.Options.UseFont = True
        Me.txtSupp.Properties.Appearance.Options.UseForeColor = True
        Me.txtSupp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtSupp.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSupp.Properties.MaxLength = 5
        '
        'PanelControl2
        '
        Me.PanelControl2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl2.Controls.Add(Me.cmdCetak)
        Me.PanelControl2.Controls.Add(Me.cmdKeluar)
        Me.PanelControl2.Controls.Add(Me.cmdTabel)
        Me.PanelControl2.Controls.Add(Me.cmdSimpan)
        Me.PanelControl2.Controls.Add(Me.cmdHapus)
        Me.PanelControl2.Controls.Add(Me.cmdUbah)
        Me.PanelControl2.Controls.Add(Me.cmdTambah)
        resources.ApplyResources(Me.PanelControl2, "PanelControl2")
        Me.PanelControl2.Name = "PanelControl2"
        '
        'cmdCetak
        '
        Me.cmdCetak.Appearance.Font = CType(resources.GetObject("cmdCetak.Appearance.Font"), System.Drawing.Font)
        Me.cmdCetak.Appearance.Options.UseFont = True
        Me.cmdCetak.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        resources.ApplyResources(Me.cmdCetak, "cmdCetak")
        Me.cmdCetak.Name = "cmdCetak"
        '
        'cmdKeluar
        '
        Me.cmdKeluar.Appearance.Font = CType(resources.GetObject("cmdKeluar.Appearance.Font"), System.Drawing.Font)
        Me.cmdKeluar.Appearance.Options.UseFont = True
        Me.cmdKeluar.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        resources.ApplyResources(Me.cmdKeluar, "cmdKeluar")
        Me.cmdKeluar.Name = "cmdKeluar"
        '
        'cmdTabel
        '
        Me.cmdTabel.Appearance.Font = CType(resources.GetObject("cmdTabel.Appearance.Font"), System.Drawing.Font)
        Me.cmdTabel.Appearance.Options.UseFont = True
        Me.cmdTabel.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        resources.ApplyResources(Me.cmdTabel, "cmdTabel")
        Me.cmdTabel.Name = "cmdTabel"
        '
        'cmdSimpan
        '
        Me.cmdSimpan.Appearance.Font = CType(resources.GetObject("cmdSimpan.Appearance.Font"), System.Drawing.Font)
        Me.cmdSimpan.Appearance.Options.UseFont = True
        Me.cmdSimpan.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        resources.ApplyResources(Me.cmdSimpan, "cmdSimpan")
        Me.cmdSimpan.Name = "cmdSimpan"
        '
        'cmdHapus
        '
        Me.cmdHapus.Appearance.Font = CType(resources.GetObject("cmdHapus.Appearance.Font"), System.Drawing.Font)
        Me.cmdHapus.Appearance.Options.UseFont = True
        Me.cmdHapus.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        resources.ApplyResources(Me.cmdHapus, "cmdHapus")
        Me.cmdHapus.Name = "cmdHapus"
        '
        'cmdUbah
        '
        Me.cmdUbah.Appearance.Font = CType(resources.GetObject("cmdUbah.Appearance.Font"), System.Drawing.Font)
        Me.cmdUbah.Appearance.Options.UseFont = True
        Me.cmdUbah.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        resources.ApplyResources(Me.cmdUbah, "cmdUbah")
        Me.cmdUbah.Name = "cmdUbah"
        '
        'cmdTambah
        '
        Me.cmdTambah.Appearance.Font = CType(resources.GetObject("cmdTambah.Appearance.Font"), System.Drawing.Font)
        Me.cmdTambah.Appearance.Options.UseFont = True
        Me.cmdTambah.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        resources.ApplyResources(Me.cmdTambah, "cmdTambah")
        Me.cmdTambah.Name = "cmdTambah"
        '
        'PanelCetak
        '
        Me.PanelCetak.Controls.Add(Me.panelMedia)
        resources.ApplyResources(Me.PanelCetak, "PanelCetak")
        Me.PanelCetak.Name = "PanelCetak"
        '
        'panelMedia
        '
        Me.panelMedia.Controls.Add(Me.SimpleButton2)
        Me.panelMedia.Controls.Add(Me.SimpleButton1)
        Me.panelMedia.Controls.Add(Me.LabelControl29)
        resources.ApplyResources(Me.panelMedia, "panelMedia")
        Me.panelMedia.Name = "panelMedia"
        '
        'SimpleButton2
        '
        Me.SimpleButton2.ImageOptions.Image = CType(resources.GetObject("SimpleButton2.ImageOptions.Image"), System.Drawing.Image)
        resources.ApplyResources(Me.SimpleButton2, "SimpleButton2")
        Me.SimpleButton2.Name = "SimpleButton2"
        '
        'SimpleButton1
        '
        Me.SimpleButton1.ImageOptions.Image = CType(resources.GetObject("SimpleButton1.ImageOptions.Image"), System.Drawing.Image)
        resources.ApplyResources(Me.SimpleButton1, "SimpleButton1")
        Me.SimpleButton1.Name = "SimpleButton1"
        '
        'LabelControl29
        '
        Me.LabelControl29.Appearance.Font = CType(resources.GetObject("LabelControl29.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl29.Appearance.ForeColor = CType(resources.GetObject("LabelControl29.Appearance.ForeColor"), System.Drawing.Color)
        Me.LabelControl29.Appearance.Options.UseFont = True
        Me.LabelControl29.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me.LabelControl29, "LabelControl29")
        Me.LabelControl29.Name = "LabelControl29"
        '
        'frmUangMukaBeli
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PanelCetak)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.PanelControl2)
        Me.KeyPreview = True
        Me.Name = "frmUangMukaBeli"
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.txtNamaTipeBayar2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTipeBayar2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKet4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKet3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKet2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKet.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaTipeBayar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTipeBayar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaToko.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtToko.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSaldo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaSupp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFaktur.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRef.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSupp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.PanelCetak, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelCetak.ResumeLayout(False)
        CType(Me.panelMedia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelMedia.ResumeLayout(False)
        Me.panelMedia.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents txtKet4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtKet3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtKet2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtKet As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaTipeBayar As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtTipeBayar As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtNamaToko As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblToko As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtToko As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl17 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtSaldo As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtNamaSupp As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtFaktur As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtRef As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dtTgl As DevExpress.XtraEditors.DateEdit
    Friend WithEvents txtSupp As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cmdCetak As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdKeluar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdTabel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSimpan As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdHapus As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdUbah As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdTambah As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PanelCetak As DevExpress.XtraEditors.GroupControl
    Friend WithEvents panelMedia As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl29 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl18 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaTipeBayar2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl19 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtTipeBayar2 As DevExpress.XtraEditors.ButtonEdit
End Class
