<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrompt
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

    ''' <summary>
    ''' The search row (the column to search in cboCari, the text in txtCari, the link that adds a
    ''' master record), the rows of the query in grdGrid, the lines of the focused document in
    ''' PanelControl3 (one of GridControl1..10, as Load picks it), and the buttons: OK
    ''' (SimpleButton1, answers OK), Keluar (SimpleButton2) and Cetak (SimpleButton3). All of it sits
    ''' in panelUtama, which Timer1 hides while a master form opened inside the prompt is open.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.panelUtama = New DevExpress.XtraEditors.PanelControl()
        Me.panelCari = New DevExpress.XtraEditors.PanelControl()
        Me.cboCari = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.txtCari = New DevExpress.XtraEditors.TextEdit()
        Me.HyperLinkEdit1 = New DevExpress.XtraEditors.HyperLinkEdit()
        Me.grdGrid = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridControl2 = New DevExpress.XtraGrid.GridControl()
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridControl3 = New DevExpress.XtraGrid.GridControl()
        Me.GridControl4 = New DevExpress.XtraGrid.GridControl()
        Me.GridControl5 = New DevExpress.XtraGrid.GridControl()
        Me.GridControl6 = New DevExpress.XtraGrid.GridControl()
        Me.GridControl7 = New DevExpress.XtraGrid.GridControl()
        Me.GridView8 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridControl8 = New DevExpress.XtraGrid.GridControl()
        Me.GridView9 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridControl9 = New DevExpress.XtraGrid.GridControl()
        Me.GridView10 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridControl10 = New DevExpress.XtraGrid.GridControl()
        Me.GridView11 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.panelTombol = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton3 = New DevExpress.XtraEditors.SimpleButton()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.XtraTabbedMdiManager1 = New DevExpress.XtraTabbedMdi.XtraTabbedMdiManager(Me.components)
        Me.SuspendLayout()
        '
        'panelCari
        '
        Me.cboCari.Location = New System.Drawing.Point(8, 8)
        Me.cboCari.Name = "cboCari"
        Me.cboCari.Size = New System.Drawing.Size(160, 20)
        Me.cboCari.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.txtCari.Location = New System.Drawing.Point(174, 8)
        Me.txtCari.Name = "txtCari"
        Me.txtCari.Size = New System.Drawing.Size(400, 20)
        Me.HyperLinkEdit1.EditValue = "Tambah Baru (F4)"
        Me.HyperLinkEdit1.Location = New System.Drawing.Point(590, 8)
        Me.HyperLinkEdit1.Name = "HyperLinkEdit1"
        Me.HyperLinkEdit1.Size = New System.Drawing.Size(150, 20)
        Me.panelCari.Controls.Add(Me.cboCari)
        Me.panelCari.Controls.Add(Me.txtCari)
        Me.panelCari.Controls.Add(Me.HyperLinkEdit1)
        Me.panelCari.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelCari.Name = "panelCari"
        Me.panelCari.Size = New System.Drawing.Size(800, 36)
        '
        'grdGrid
        '
        Me.grdGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdGrid.MainView = Me.GridView1
        Me.grdGrid.Name = "grdGrid"
        Me.grdGrid.ViewCollection.Add(Me.GridView1)
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsBehavior.ReadOnly = True
        Me.GridView1.OptionsView.ShowGroupPanel = False
        '
        'PanelControl3: the lines of the focused document, in the grid that Load shows
        '
        Me.GridControl1.MainView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridControl2.MainView = Me.GridView3
        Me.GridControl3.MainView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridControl4.MainView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridControl5.MainView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridControl6.MainView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridControl7.MainView = Me.GridView8
        Me.GridControl8.MainView = Me.GridView9
        Me.GridControl9.MainView = Me.GridView10
        Me.GridControl10.MainView = Me.GridView11
        For Each sField As String In New String() {"NAMA", "GD", "QTY", "SATUAN", "HARGA", "NILAI_DISC", "TOTAL"}
            Me.GridView3.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {New DevExpress.XtraGrid.Columns.GridColumn() With {.FieldName = sField, .Caption = sField, .Name = "col" & sField, .Visible = True}})
        Next
        Me.GridColumn36 = New DevExpress.XtraGrid.Columns.GridColumn() With {.FieldName = "IMEI_RETUR", .Caption = "IMEI_RETUR", .Name = "GridColumn36", .Visible = True}
        Me.GridColumn37 = New DevExpress.XtraGrid.Columns.GridColumn() With {.FieldName = "NAMA_RETUR", .Caption = "NAMA_RETUR", .Name = "GridColumn37", .Visible = True}
        Me.GridColumn38 = New DevExpress.XtraGrid.Columns.GridColumn() With {.FieldName = "HARGA_RETUR", .Caption = "HARGA_RETUR", .Name = "GridColumn38", .Visible = True}
        Me.GridColumn39 = New DevExpress.XtraGrid.Columns.GridColumn() With {.FieldName = "KERUSAKAN", .Caption = "KERUSAKAN", .Name = "GridColumn39", .Visible = True}
        Me.GridColumn40 = New DevExpress.XtraGrid.Columns.GridColumn() With {.FieldName = "IMEI", .Caption = "IMEI", .Name = "GridColumn40", .Visible = True}
        Me.GridColumn41 = New DevExpress.XtraGrid.Columns.GridColumn() With {.FieldName = "NAMA", .Caption = "NAMA", .Name = "GridColumn41", .Visible = True}
        Me.GridColumn42 = New DevExpress.XtraGrid.Columns.GridColumn() With {.FieldName = "GD", .Caption = "GD", .Name = "GridColumn42", .Visible = True}
        Me.GridColumn43 = New DevExpress.XtraGrid.Columns.GridColumn() With {.FieldName = "HARGA", .Caption = "HARGA", .Name = "GridColumn43", .Visible = True}
        Me.GridView8.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn36, Me.GridColumn37, Me.GridColumn38, Me.GridColumn39, Me.GridColumn40, Me.GridColumn41, Me.GridColumn42, Me.GridColumn43})
        Me.GridColumn44 = New DevExpress.XtraGrid.Columns.GridColumn() With {.FieldName = "SN", .Caption = "SN", .Name = "GridColumn44", .Visible = True}
        Me.GridColumn47 = New DevExpress.XtraGrid.Columns.GridColumn() With {.FieldName = "KERUSAKAN", .Caption = "KERUSAKAN", .Name = "GridColumn47", .Visible = True}
        Me.GridColumn45 = New DevExpress.XtraGrid.Columns.GridColumn() With {.FieldName = "NAMA", .Caption = "NAMA", .Name = "GridColumn45", .Visible = True}
        Me.GridColumn51 = New DevExpress.XtraGrid.Columns.GridColumn() With {.FieldName = "NO_RETUR", .Caption = "NO_RETUR", .Name = "GridColumn51", .Visible = True}
        Me.GridColumn46 = New DevExpress.XtraGrid.Columns.GridColumn() With {.FieldName = "TGL_RETUR", .Caption = "TGL_RETUR", .Name = "GridColumn46", .Visible = True}
        Me.GridColumn48 = New DevExpress.XtraGrid.Columns.GridColumn() With {.FieldName = "REF_RETUR", .Caption = "REF_RETUR", .Name = "GridColumn48", .Visible = True}
        Me.GridColumn49 = New DevExpress.XtraGrid.Columns.GridColumn() With {.FieldName = "NILAI_RETUR", .Caption = "NILAI_RETUR", .Name = "GridColumn49", .Visible = True}
        Me.GridView9.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn44, Me.GridColumn47, Me.GridColumn45, Me.GridColumn51, Me.GridColumn46, Me.GridColumn48, Me.GridColumn49})
        Me.GridColumn53 = New DevExpress.XtraGrid.Columns.GridColumn() With {.FieldName = "JENIS_BARANG", .Caption = "JENIS_BARANG", .Name = "GridColumn53", .Visible = True}
        Me.GridColumn50 = New DevExpress.XtraGrid.Columns.GridColumn() With {.FieldName = "NTUJUAN", .Caption = "NTUJUAN", .Name = "GridColumn50", .Visible = True}
        Me.GridColumn52 = New DevExpress.XtraGrid.Columns.GridColumn() With {.FieldName = "COLLI", .Caption = "COLLI", .Name = "GridColumn52", .Visible = True}
        Me.GridColumn54 = New DevExpress.XtraGrid.Columns.GridColumn() With {.FieldName = "KG", .Caption = "KG", .Name = "GridColumn54", .Visible = True}
        Me.GridColumn55 = New DevExpress.XtraGrid.Columns.GridColumn() With {.FieldName = "VOL", .Caption = "VOL", .Name = "GridColumn55", .Visible = True}
        Me.GridColumn56 = New DevExpress.XtraGrid.Columns.GridColumn() With {.FieldName = "TARIF", .Caption = "TARIF", .Name = "GridColumn56", .Visible = True}
        Me.GridColumn57 = New DevExpress.XtraGrid.Columns.GridColumn() With {.FieldName = "JUMLAH", .Caption = "JUMLAH", .Name = "GridColumn57", .Visible = True}
        Me.GridView10.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn53, Me.GridColumn50, Me.GridColumn52, Me.GridColumn54, Me.GridColumn55, Me.GridColumn56, Me.GridColumn57})
        Me.GridColumn59 = New DevExpress.XtraGrid.Columns.GridColumn() With {.FieldName = "NAMA", .Caption = "NAMA", .Name = "GridColumn59", .Visible = True}
        Me.GridColumn58 = New DevExpress.XtraGrid.Columns.GridColumn() With {.FieldName = "BARCODE", .Caption = "BARCODE", .Name = "GridColumn58", .Visible = True}
        Me.GridColumn62 = New DevExpress.XtraGrid.Columns.GridColumn() With {.FieldName = "QTY", .Caption = "QTY", .Name = "GridColumn62", .Visible = True}
        Me.GridColumn63 = New DevExpress.XtraGrid.Columns.GridColumn() With {.FieldName = "SATUAN", .Caption = "SATUAN", .Name = "GridColumn63", .Visible = True}
        Me.GridColumn60 = New DevExpress.XtraGrid.Columns.GridColumn() With {.FieldName = "HARGA", .Caption = "HARGA", .Name = "GridColumn60", .Visible = True}
        Me.GridColumn61 = New DevExpress.XtraGrid.Columns.GridColumn() With {.FieldName = "TOTAL", .Caption = "TOTAL", .Name = "GridColumn61", .Visible = True}
        Me.GridView11.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn59, Me.GridColumn58, Me.GridColumn62, Me.GridColumn63, Me.GridColumn60, Me.GridColumn61})
        For Each grid As DevExpress.XtraGrid.GridControl In New DevExpress.XtraGrid.GridControl() {Me.GridControl1, Me.GridControl2, Me.GridControl3, Me.GridControl4, Me.GridControl5, Me.GridControl6, Me.GridControl7, Me.GridControl8, Me.GridControl9, Me.GridControl10}
            grid.Dock = System.Windows.Forms.DockStyle.Fill
            grid.Visible = False
            Me.PanelControl3.Controls.Add(grid)
        Next
        Me.PanelControl3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(800, 180)
        '
        'panelTombol
        '
        Me.panelTombol.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelTombol.Name = "panelTombol"
        Me.panelTombol.Size = New System.Drawing.Size(800, 38)
        Me.SimpleButton3.Location = New System.Drawing.Point(8, 6)
        Me.SimpleButton3.Name = "SimpleButton3"
        Me.SimpleButton3.Size = New System.Drawing.Size(75, 25)
        Me.SimpleButton3.Text = "&Cetak"
        Me.SimpleButton1.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.SimpleButton1.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.SimpleButton1.Location = New System.Drawing.Point(636, 6)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(75, 25)
        Me.SimpleButton1.Text = "&OK"
        Me.SimpleButton2.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.SimpleButton2.Location = New System.Drawing.Point(717, 6)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(75, 25)
        Me.SimpleButton2.Text = "&Keluar"
        Me.panelTombol.Controls.Add(Me.SimpleButton3)
        Me.panelTombol.Controls.Add(Me.SimpleButton1)
        Me.panelTombol.Controls.Add(Me.SimpleButton2)
        '
        'panelUtama
        '
        Me.panelUtama.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelUtama.Name = "panelUtama"
        Me.panelUtama.Size = New System.Drawing.Size(800, 550)
        Me.panelUtama.Controls.Add(Me.grdGrid)
        Me.panelUtama.Controls.Add(Me.panelCari)
        Me.panelUtama.Controls.Add(Me.PanelControl3)
        Me.panelUtama.Controls.Add(Me.panelTombol)
        '
        'Timer1, XtraTabbedMdiManager1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 200
        Me.XtraTabbedMdiManager1.MdiParent = Me
        '
        'frmPrompt
        '
        Me.ClientSize = New System.Drawing.Size(800, 550)
        Me.Controls.Add(Me.panelUtama)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.Name = "frmPrompt"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Prompt"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents panelCari As DevExpress.XtraEditors.PanelControl
    Friend WithEvents panelTombol As DevExpress.XtraEditors.PanelControl
End Class
