Partial Class frmSettingAkunMaster
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents PanelControl5 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BackstageViewControl1 As DevExpress.XtraBars.Ribbon.BackstageViewControl
    Friend WithEvents BackstageViewClientControl1 As DevExpress.XtraBars.Ribbon.BackstageViewClientControl
    Friend WithEvents BackstageViewClientControl2 As DevExpress.XtraBars.Ribbon.BackstageViewClientControl
    Friend WithEvents BackstageViewClientControl3 As DevExpress.XtraBars.Ribbon.BackstageViewClientControl
    Friend WithEvents BackstageViewClientControl4 As DevExpress.XtraBars.Ribbon.BackstageViewClientControl
    Friend WithEvents BackstageViewTabItem1 As DevExpress.XtraBars.Ribbon.BackstageViewTabItem
    Friend WithEvents BackstageViewTabItem2 As DevExpress.XtraBars.Ribbon.BackstageViewTabItem
    Friend WithEvents BackstageViewTabItem3 As DevExpress.XtraBars.Ribbon.BackstageViewTabItem
    Friend WithEvents BackstageViewTabItem4 As DevExpress.XtraBars.Ribbon.BackstageViewTabItem
    Friend WithEvents BackstageViewClientControl5 As DevExpress.XtraBars.Ribbon.BackstageViewClientControl
    Friend WithEvents BackstageViewTabItem5 As DevExpress.XtraBars.Ribbon.BackstageViewTabItem
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SimpleButton3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repEditGudang As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents NO_GUDANG As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridControl2 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents NO_KLPBARANG As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repEditKelBarang As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SimpleButton4 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PictureEdit1 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl4 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PictureEdit2 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl6 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PictureEdit3 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl7 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PictureEdit4 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl8 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PictureEdit5 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl9 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SimpleButton5 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PanelControl10 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SimpleButton6 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PanelControl11 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SimpleButton7 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn12 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn13 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn14 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn15 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn16 As DevExpress.XtraGrid.Columns.GridColumn

    ''' <summary>
    ''' The account settings window: a backstage view with one tab per master (warehouses, item
    ''' groups, suppliers, customers, payment types), each a grid of the master's accounts under a
    ''' row of buttons (set the accounts of all rows, reload missing rows), and Keluar below.
    ''' </summary>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.BackstageViewControl1 = New DevExpress.XtraBars.Ribbon.BackstageViewControl()
        Me.BackstageViewClientControl1 = New DevExpress.XtraBars.Ribbon.BackstageViewClientControl()
        Me.BackstageViewClientControl2 = New DevExpress.XtraBars.Ribbon.BackstageViewClientControl()
        Me.BackstageViewClientControl3 = New DevExpress.XtraBars.Ribbon.BackstageViewClientControl()
        Me.BackstageViewClientControl4 = New DevExpress.XtraBars.Ribbon.BackstageViewClientControl()
        Me.BackstageViewClientControl5 = New DevExpress.XtraBars.Ribbon.BackstageViewClientControl()
        Me.BackstageViewTabItem1 = New DevExpress.XtraBars.Ribbon.BackstageViewTabItem()
        Me.BackstageViewTabItem2 = New DevExpress.XtraBars.Ribbon.BackstageViewTabItem()
        Me.BackstageViewTabItem3 = New DevExpress.XtraBars.Ribbon.BackstageViewTabItem()
        Me.BackstageViewTabItem4 = New DevExpress.XtraBars.Ribbon.BackstageViewTabItem()
        Me.BackstageViewTabItem5 = New DevExpress.XtraBars.Ribbon.BackstageViewTabItem()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridControl2 = New DevExpress.XtraGrid.GridControl()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridControl3 = New DevExpress.XtraGrid.GridControl()
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridControl4 = New DevExpress.XtraGrid.GridControl()
        Me.GridView4 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridControl5 = New DevExpress.XtraGrid.GridControl()
        Me.GridView5 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.NO_GUDANG = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NO_KLPBARANG = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NO_SUPPLIER = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NO_PELANGGAN = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NO_TIPEBAYAR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repEditGudang = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.repEditKelBarang = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.repEditSupplier = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.repEditPelanggan = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.repEditTipeBayar = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl9 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl10 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl11 = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton3 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton4 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton5 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton6 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton7 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton8 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton9 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton10 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton11 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton12 = New DevExpress.XtraEditors.SimpleButton()
        Me.PanelControl5 = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        Me.NO_GUDANG.Name = "NO_GUDANG"
        Me.NO_KLPBARANG.Name = "NO_KLPBARANG"
        Me.NO_SUPPLIER.Name = "NO_SUPPLIER"
        Me.NO_PELANGGAN.Name = "NO_PELANGGAN"
        Me.NO_TIPEBAYAR.Name = "NO_TIPEBAYAR"
        '
        'Tabs: Gudang, Kel. Barang, Supplier, Pelanggan, Tipe Pembayaran
        '
        TambahTab(Me.BackstageViewTabItem1, "Gudang", Me.BackstageViewClientControl1, Me.PanelControl1, Me.SimpleButton3, Me.SimpleButton9, Me.GridControl1, Me.GridView1, Me.NO_GUDANG, Me.repEditGudang,
                  "KODE:Kode", "NAMA:Nama", "SUB_PERKIRAAN:Sub Perkiraan", "KET:Nama Sub Perkiraan")
        TambahTab(Me.BackstageViewTabItem2, "Kel. Barang", Me.BackstageViewClientControl2, Me.PanelControl2, Me.SimpleButton4, Me.SimpleButton10, Me.GridControl2, Me.GridView2, Me.NO_KLPBARANG, Me.repEditKelBarang,
                  "KODE:Kode", "INISIAL:Inisial", "NAMA:Nama", "AC_PERSEDIAAN:Persediaan", "AC_PENJUALAN:Penjualan", "AC_HPPJUAL:HPP Penjualan", "AC_RETURBELI:Retur Pembelian",
                  "AC_RETURJUAL:Retur Penjualan", "AC_ADJUSTMENT:Adjustment", "AC_SERVICE:Service", "AC_HPPBAHAN:HPP Bahan", "AC_REFUNDBELI:Refund Pembelian", "AC_REFUNDJUAL:Refund Penjualan",
                  "AC_TUKARBELI:Tukar Beli", "AC_TUKARJUAL:Tukar Jual")
        TambahTab(Me.BackstageViewTabItem3, "Supplier", Me.BackstageViewClientControl3, Me.PanelControl9, Me.SimpleButton5, Me.SimpleButton11, Me.GridControl3, Me.GridView3, Me.NO_SUPPLIER, Me.repEditSupplier,
                  "KODE:Kode", "NAMA:Nama", "AC_HUTANG:Hutang", "SUB_PERKIRAAN:Sub Perkiraan", "AC_UANGMUKA:Uang Muka", "AC_DISCOUNT:Discount", "AC_SERVICE:Service")
        TambahTab(Me.BackstageViewTabItem4, "Pelanggan", Me.BackstageViewClientControl4, Me.PanelControl10, Me.SimpleButton6, Me.SimpleButton12, Me.GridControl4, Me.GridView4, Me.NO_PELANGGAN, Me.repEditPelanggan,
                  "KODE:Kode", "NAMA:Nama", "AC_PIUTANG:Piutang", "SUB_PERKIRAAN:Sub Perkiraan", "AC_UANGMUKA:Uang Muka", "AC_DISCOUNT:Discount", "AC_SERVICE:Service")
        TambahTab(Me.BackstageViewTabItem5, "Tipe Pembayaran", Me.BackstageViewClientControl5, Me.PanelControl11, Me.SimpleButton7, Me.SimpleButton8, Me.GridControl5, Me.GridView5, Me.NO_TIPEBAYAR, Me.repEditTipeBayar,
                  "KODE:Kode", "NAMA:Nama", "AC_KAS:Kas/Bank", "SUB_PERKIRAAN:Sub Perkiraan", "AC_BIAYA_PLUS:Biaya (+)", "AC_BIAYA_MIN:Biaya (-)", "SUB_PERKIRAAN2:Sub Perkiraan 2")
        For Each tab As DevExpress.XtraBars.Ribbon.BackstageViewTabItem In {Me.BackstageViewTabItem1, Me.BackstageViewTabItem2, Me.BackstageViewTabItem3, Me.BackstageViewTabItem4, Me.BackstageViewTabItem5}
            Me.BackstageViewControl1.Controls.Add(tab.ContentControl)
            Me.BackstageViewControl1.Items.Add(tab)
        Next
        Me.BackstageViewControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BackstageViewControl1.Name = "BackstageViewControl1"
        '
        'PanelControl5
        '
        Me.SimpleButton2.Text = "Keluar [Esc]"
        Me.SimpleButton2.Location = New System.Drawing.Point(8, 8)
        Me.SimpleButton2.Size = New System.Drawing.Size(108, 30)
        Me.PanelControl5.Controls.Add(Me.SimpleButton2)
        Me.PanelControl5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl5.Size = New System.Drawing.Size(1000, 46)
        Me.PanelControl5.Name = "PanelControl5"
        '
        'frmSettingAkunMaster
        '
        Me.ClientSize = New System.Drawing.Size(1000, 560)
        Me.Controls.Add(Me.BackstageViewControl1)
        Me.Controls.Add(Me.PanelControl5)
        Me.KeyPreview = True
        Me.Name = "frmSettingAkunMaster"
        Me.Text = "Setting Account Jurnal Master"
        Me.ResumeLayout(False)
    End Sub

    ''' <summary>
    ''' One tab of the window: its page holds the grid (numbered rows, the given "FIELD:Caption"
    ''' columns and an edit button column) under a panel with the button that sets the accounts of
    ''' every row and the button that reloads the missing rows.
    ''' </summary>
    Private Shared Sub TambahTab(ByVal tab As DevExpress.XtraBars.Ribbon.BackstageViewTabItem, ByVal sCaption As String, ByVal page As DevExpress.XtraBars.Ribbon.BackstageViewClientControl,
                                 ByVal pnl As DevExpress.XtraEditors.PanelControl, ByVal cmdSemua As DevExpress.XtraEditors.SimpleButton, ByVal cmdReload As DevExpress.XtraEditors.SimpleButton,
                                 ByVal grd As DevExpress.XtraGrid.GridControl, ByVal gv As DevExpress.XtraGrid.Views.Grid.GridView, ByVal colNo As DevExpress.XtraGrid.Columns.GridColumn,
                                 ByVal repEdit As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit, ByVal ParamArray sKolom() As String)
        tab.Caption = sCaption
        tab.ContentControl = page
        colNo.Caption = "No."
        colNo.UnboundType = DevExpress.Data.UnboundColumnType.String
        colNo.Visible = True
        Dim cols As New List(Of DevExpress.XtraGrid.Columns.GridColumn) From {colNo}
        For Each s As String In sKolom
            cols.Add(New DevExpress.XtraGrid.Columns.GridColumn With {.FieldName = s.Split(":"c)(0), .Caption = s.Split(":"c)(1), .Visible = True})
        Next
        For Each col In cols
            col.OptionsColumn.AllowEdit = False
        Next
        repEdit.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton())
        cols.Add(New DevExpress.XtraGrid.Columns.GridColumn With {.Caption = "Edit", .ColumnEdit = repEdit, .UnboundType = DevExpress.Data.UnboundColumnType.Object, .Visible = True})
        gv.Columns.AddRange(cols.ToArray())
        grd.RepositoryItems.Add(repEdit)
        grd.MainView = gv
        grd.Dock = System.Windows.Forms.DockStyle.Fill
        cmdSemua.Text = "Setting Semua " & sCaption
        cmdSemua.Location = New System.Drawing.Point(8, 8)
        cmdSemua.Size = New System.Drawing.Size(200, 30)
        cmdReload.Text = "Reload Master"
        cmdReload.Location = New System.Drawing.Point(212, 8)
        cmdReload.Size = New System.Drawing.Size(140, 30)
        pnl.Controls.AddRange(New System.Windows.Forms.Control() {cmdSemua, cmdReload})
        pnl.Dock = System.Windows.Forms.DockStyle.Top
        pnl.Size = New System.Drawing.Size(700, 46)
        page.Controls.Add(grd)
        page.Controls.Add(pnl)
    End Sub
End Class
