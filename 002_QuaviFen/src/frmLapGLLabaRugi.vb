' Builds a dialog of report options: a filled group holds a panel of labelled pickers and a
' bottom-docked panel with two buttons. InitializeComponent creates each control before any
' property is set, then nests them in their containers, all between SuspendLayout and
' ResumeLayout. Each choice stores a zero-based Short as its value, not its shown text, so code
' reading a choice gets a number.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLapGLLabaRugi
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' InitializeComponent must run before any control field is used, as the fields stay Nothing
    ''' until it assigns them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose call, not from the finalizer, and
        ' components stays Nothing when no component needed a container.
        If disposing AndAlso components IsNot Nothing Then
            ' Disposing the container disposes each component that was added to it.
            components.Dispose()
        End If
        ' The base call runs on both paths so the window handle and child controls are still
        ' released.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'The controls, their containers and the choices that the code reads by index; the layout is
    'plain until the form's own designer layout is written.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.cboLevel = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.cboSubPerkiraan = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.cboCetakPenuh = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.cboBulan = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.cboTahun = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.RadioGroup1 = New DevExpress.XtraEditors.RadioGroup()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.CheckEdit1 = New DevExpress.XtraEditors.CheckEdit()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.PanelControl2)
        Me.GroupControl1.Controls.Add(Me.PanelControl1)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Text = "Laporan GL - Laba/Rugi"
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.AddRange(New System.Windows.Forms.Control() {Me.LabelControl6, Me.LabelControl7, Me.cboLevel, Me.LabelControl5, Me.LabelControl3, Me.cboSubPerkiraan, Me.LabelControl1, Me.LabelControl10, Me.cboCetakPenuh, Me.LabelControl8, Me.LabelControl4, Me.cboBulan, Me.LabelControl2, Me.LabelControl9, Me.cboTahun, Me.LabelControl11, Me.LabelControl12, Me.RadioGroup1, Me.LabelControl13, Me.CheckEdit1})
        Me.PanelControl2.Location = New System.Drawing.Point(10, 31)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(383, 235)
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(14, 12)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Text = "Level"
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(118, 12)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Text = ":"
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(14, 40)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Text = "Sub Perkiraan"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(118, 40)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Text = ":"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(14, 68)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Text = "Cetak Penuh"
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(118, 68)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Text = ":"
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(14, 96)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Text = "Bulan"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(118, 96)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Text = ":"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(14, 124)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Text = "Tahun"
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(118, 124)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Text = ":"
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(14, 152)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Text = "Jenis Laporan"
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(118, 152)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Text = ":"
        '
        'LabelControl13
        '
        Me.LabelControl13.Location = New System.Drawing.Point(14, 200)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Text = "Nilai"
        '
        'cboLevel
        '
        Me.cboLevel.Location = New System.Drawing.Point(129, 9)
        Me.cboLevel.Name = "cboLevel"
        Me.cboLevel.Size = New System.Drawing.Size(180, 20)
        Me.cboLevel.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboLevel.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("1", CType(0, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("2", CType(1, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("3", CType(2, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("4", CType(3, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("5", CType(4, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("6", CType(5, Short), -1)})
        Me.cboLevel.EditValue = CType(5, Short)
        Me.cboLevel.TabIndex = 0
        '
        'cboSubPerkiraan
        '
        Me.cboSubPerkiraan.Location = New System.Drawing.Point(129, 37)
        Me.cboSubPerkiraan.Name = "cboSubPerkiraan"
        Me.cboSubPerkiraan.Size = New System.Drawing.Size(180, 20)
        Me.cboSubPerkiraan.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboSubPerkiraan.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Ya", CType(0, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Tidak", CType(1, Short), -1)})
        Me.cboSubPerkiraan.EditValue = CType(1, Short)
        Me.cboSubPerkiraan.TabIndex = 1
        '
        'cboCetakPenuh
        '
        Me.cboCetakPenuh.Location = New System.Drawing.Point(129, 65)
        Me.cboCetakPenuh.Name = "cboCetakPenuh"
        Me.cboCetakPenuh.Size = New System.Drawing.Size(180, 20)
        Me.cboCetakPenuh.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboCetakPenuh.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Ya", CType(0, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Tidak", CType(1, Short), -1)})
        Me.cboCetakPenuh.EditValue = CType(0, Short)
        Me.cboCetakPenuh.TabIndex = 2
        '
        'cboBulan
        '
        Me.cboBulan.Location = New System.Drawing.Point(129, 93)
        Me.cboBulan.Name = "cboBulan"
        Me.cboBulan.Size = New System.Drawing.Size(180, 20)
        Me.cboBulan.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboBulan.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("JANUARI", CType(0, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("FEBRUARI", CType(1, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("MARET", CType(2, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("APRIL", CType(3, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("MEI", CType(4, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("JUNI", CType(5, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("JULI", CType(6, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("AGUSTUS", CType(7, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("SEPTEMBER", CType(8, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("OKTOBER", CType(9, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("NOVEMBER", CType(10, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("DESEMBER", CType(11, Short), -1)})
        Me.cboBulan.TabIndex = 3
        '
        'cboTahun
        '
        Me.cboTahun.Location = New System.Drawing.Point(129, 121)
        Me.cboTahun.Name = "cboTahun"
        Me.cboTahun.Size = New System.Drawing.Size(180, 20)
        Me.cboTahun.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboTahun.TabIndex = 4
        '
        'RadioGroup1
        '
        Me.RadioGroup1.Location = New System.Drawing.Point(129, 149)
        Me.RadioGroup1.Name = "RadioGroup1"
        Me.RadioGroup1.Size = New System.Drawing.Size(180, 40)
        Me.RadioGroup1.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(0S, Short), "Standard"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(1S, Short), "Detail")})
        Me.RadioGroup1.EditValue = CType(0S, Short)
        Me.RadioGroup1.TabIndex = 5
        '
        'CheckEdit1
        '
        Me.CheckEdit1.Location = New System.Drawing.Point(129, 197)
        Me.CheckEdit1.Name = "CheckEdit1"
        Me.CheckEdit1.Size = New System.Drawing.Size(180, 20)
        Me.CheckEdit1.Properties.Caption = "Dalam ribuan"
        Me.CheckEdit1.TabIndex = 6
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.SimpleButton2)
        Me.PanelControl1.Controls.Add(Me.SimpleButton1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(866, 50)
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Location = New System.Drawing.Point(5, 5)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(109, 40)
        Me.SimpleButton1.TabIndex = 0
        Me.SimpleButton1.Text = "&Preview"
        '
        'SimpleButton2
        '
        Me.SimpleButton2.Location = New System.Drawing.Point(116, 5)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(109, 40)
        Me.SimpleButton2.TabIndex = 1
        Me.SimpleButton2.Text = "&Keluar"
        '
        'frmLapGLLabaRugi
        '
        Me.ClientSize = New System.Drawing.Size(870, 470)
        Me.Controls.Add(Me.GroupControl1)
        Me.KeyPreview = True
        Me.Name = "frmLapGLLabaRugi"
        Me.Text = "Laporan GL - Laba/Rugi"
        Me.ResumeLayout(False)

    End Sub

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls; assigning a new instance to a field
    ''' moves its handlers to that object.
    ''' </summary>
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' Value 0 is "Ya" and 1 is "Tidak"; it starts at 1.
    ''' </summary>
    Friend WithEvents cboSubPerkiraan As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    ''' <summary>
    ''' The &amp; in "&amp;Keluar" makes Alt+K press this button.
    ''' </summary>
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' Value 0 is "Ya" and 1 is "Tidak"; it starts at 0.
    ''' </summary>
    Friend WithEvents cboCetakPenuh As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' Each value is one less than its text, so the initial value 5 shows "6".
    ''' </summary>
    Friend WithEvents cboLevel As DevExpress.XtraEditors.ImageComboBoxEdit
    ''' <summary>
    ''' Value 0 is JANUARI and 11 is DESEMBER; InitializeComponent sets no EditValue.
    ''' </summary>
    Friend WithEvents cboBulan As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' Value 0 is "Standard" and 1 is "Detail"; it starts at 0.
    ''' </summary>
    Friend WithEvents RadioGroup1 As DevExpress.XtraEditors.RadioGroup
    ''' <summary>
    ''' InitializeComponent gives it neither items nor an EditValue.
    ''' </summary>
    Friend WithEvents cboTahun As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' Captioned "Dalam ribuan"; InitializeComponent sets no checked state.
    ''' </summary>
    Friend WithEvents CheckEdit1 As DevExpress.XtraEditors.CheckEdit
End Class
