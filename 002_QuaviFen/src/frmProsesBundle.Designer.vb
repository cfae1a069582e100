Partial Class frmProsesBundle
    Inherits DevExpress.XtraEditors.XtraForm

    'The first commit holds no layout for this form: this builds its controls, their grids and
    'their buttons in a plain arrangement, so that the form opens and its code runs.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl7 = New DevExpress.XtraEditors.PanelControl()
        Me.cmdTambah = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdUbah = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdHapus = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdTabel = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdCetak = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSimpan = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdKeluar = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.txtFaktur = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.txtRef = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.dtTgl = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.txtFakturBeli = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.txtSupp = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNamaSupp = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.txtGD_d = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNamaGD_d = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.txtKlpBarang = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNamaKel = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.txtKodeBarang = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNamaBarang = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.grdGrid = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ROW_NO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repBarang = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.repDelete = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.panelPembelianOtomatis = New DevExpress.XtraEditors.GroupControl()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl20 = New DevExpress.XtraEditors.LabelControl()
        Me.txtQty = New DevExpress.XtraEditors.SpinEdit()
        Me.txtHargaBeli = New DevExpress.XtraEditors.SpinEdit()
        Me.txtTotalBeli = New DevExpress.XtraEditors.SpinEdit()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.panelCetakBarcode = New DevExpress.XtraEditors.GroupControl()
        Me.PanelControl6 = New DevExpress.XtraEditors.PanelControl()
        Me.CheckEdit1 = New DevExpress.XtraEditors.CheckEdit()
        Me.ImageComboBoxEdit1 = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.SimpleButton17 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton15 = New DevExpress.XtraEditors.SimpleButton()
        Me.GridControl3 = New DevExpress.XtraGrid.GridControl()
        Me.GridView4 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn17 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repPILIH = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.SuspendLayout()
        '
        'Toolbar: PanelControl2 holds PanelControl7, which holds the seven buttons in a row.
        '
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl2.Size = New System.Drawing.Size(900, 44)
        Me.PanelControl2.Controls.Add(Me.PanelControl7)
        Me.PanelControl7.Dock = System.Windows.Forms.DockStyle.Fill
        Dim iX As Integer = 4
        For Each cmd As DevExpress.XtraEditors.SimpleButton In New DevExpress.XtraEditors.SimpleButton() {Me.cmdTambah, Me.cmdUbah, Me.cmdHapus, Me.cmdTabel, Me.cmdCetak, Me.cmdSimpan, Me.cmdKeluar}
            cmd.Location = New System.Drawing.Point(iX, 6)
            cmd.Size = New System.Drawing.Size(90, 30)
            Me.PanelControl7.Controls.Add(cmd)
            iX += 94
        Next
        Me.cmdTambah.Text = "Tambah"
        Me.cmdUbah.Text = "Ubah"
        Me.cmdHapus.Text = "Hapus"
        Me.cmdTabel.Text = "Tabel"
        Me.cmdCetak.Text = "Cetak"
        Me.cmdSimpan.Text = "Simpan"
        Me.cmdKeluar.Text = "Keluar"
        '
        'GroupControl1: the header, each caption left of its field.
        '
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl1.Size = New System.Drawing.Size(900, 150)
        Me.GroupControl1.Text = "Proses Bundle"
        Me.txtSupp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtGD_d.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtKlpBarang.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtKodeBarang.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtFakturBeli.Properties.ReadOnly = True
        Me.txtNamaSupp.Properties.ReadOnly = True
        Me.txtNamaGD_d.Properties.ReadOnly = True
        Me.txtNamaKel.Properties.ReadOnly = True
        Me.txtNamaBarang.Properties.ReadOnly = True
        Dim oHeader As Object(,) = {{Me.LabelControl1, "No. Faktur", Me.txtFaktur, Nothing, 10, 28},
                                    {Me.LabelControl2, "Ref", Me.txtRef, Nothing, 10, 52},
                                    {Me.LabelControl5, "Tanggal", Me.dtTgl, Nothing, 10, 76},
                                    {Me.LabelControl10, "Faktur Beli", Me.txtFakturBeli, Nothing, 10, 100},
                                    {Me.LabelControl3, "Supplier", Me.txtSupp, Me.txtNamaSupp, 420, 28},
                                    {Me.LabelControl16, "Gudang", Me.txtGD_d, Me.txtNamaGD_d, 420, 52},
                                    {Me.LabelControl6, "Kel. Barang", Me.txtKlpBarang, Me.txtNamaKel, 420, 76},
                                    {Me.LabelControl7, "Barang", Me.txtKodeBarang, Me.txtNamaBarang, 420, 100}}
        For i As Integer = 0 To oHeader.GetUpperBound(0)
            Dim iLeft As Integer = CInt(oHeader(i, 4)), iTop As Integer = CInt(oHeader(i, 5))
            CType(oHeader(i, 0), Control).Text = CStr(oHeader(i, 1))
            CType(oHeader(i, 0), Control).Location = New System.Drawing.Point(iLeft, iTop + 3)
            CType(oHeader(i, 2), Control).Location = New System.Drawing.Point(iLeft + 80, iTop)
            CType(oHeader(i, 2), Control).Size = New System.Drawing.Size(140, 20)
            Me.GroupControl1.Controls.Add(CType(oHeader(i, 0), Control))
            Me.GroupControl1.Controls.Add(CType(oHeader(i, 2), Control))
            If oHeader(i, 3) IsNot Nothing Then
                CType(oHeader(i, 3), Control).Location = New System.Drawing.Point(iLeft + 224, iTop)
                CType(oHeader(i, 3), Control).Size = New System.Drawing.Size(230, 20)
                Me.GroupControl1.Controls.Add(CType(oHeader(i, 3), Control))
            End If
        Next
        For Each lbl As DevExpress.XtraEditors.LabelControl In New DevExpress.XtraEditors.LabelControl() {Me.LabelControl11, Me.LabelControl12, Me.LabelControl13, Me.LabelControl14}
            lbl.Visible = False
            Me.GroupControl1.Controls.Add(lbl)
        Next
        '
        'PanelControl1 and grdGrid: the bundle lines of TBUNDLEB.
        '
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Controls.Add(Me.grdGrid)
        Me.grdGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdGrid.MainView = Me.GridView1
        Me.grdGrid.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.repBarang, Me.repDelete})
        Me.grdGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        Me.repBarang.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.repDelete.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.repDelete.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.ROW_NO, Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.GridColumn6, Me.GridColumn7, Me.GridColumn8, Me.GridColumn9})
        Me.GridView1.GridControl = Me.grdGrid
        Me.GridView1.OptionsView.ColumnAutoWidth = False
        Me.GridView1.OptionsView.ShowGroupPanel = False
        Me.GridView1.OptionsView.ShowIndicator = False
        Me.ROW_NO.Name = "ROW_NO"
        Me.ROW_NO.Caption = "No"
        Me.ROW_NO.Width = 40
        Me.GridColumn8.Caption = " "
        Me.GridColumn8.ColumnEdit = Me.repDelete
        Me.GridColumn8.Width = 30
        Me.GridColumn1.ColumnEdit = Me.repBarang
        Dim oKolom As Object(,) = {{Me.GridColumn1, "NAMA", "Nama Barang", 260}, {Me.GridColumn2, "BARCODE", "Barcode", 130},
                                   {Me.GridColumn3, "QTY", "Kotor", 70}, {Me.GridColumn4, "QTY2", "Bersih", 70},
                                   {Me.GridColumn5, "SATUAN", "Satuan", 60}, {Me.GridColumn6, "HARGA", "Harga", 100},
                                   {Me.GridColumn7, "TOTAL", "Total", 110}, {Me.GridColumn9, "RECNUM", "RECNUM", 0}}
        For i As Integer = 0 To oKolom.GetUpperBound(0)
            Dim col As DevExpress.XtraGrid.Columns.GridColumn = CType(oKolom(i, 0), DevExpress.XtraGrid.Columns.GridColumn)
            col.FieldName = CStr(oKolom(i, 1))
            col.Caption = CStr(oKolom(i, 2))
            col.Width = CInt(oKolom(i, 3))
        Next
        Dim iIndex As Integer = 0
        For Each col As DevExpress.XtraGrid.Columns.GridColumn In New DevExpress.XtraGrid.Columns.GridColumn() {Me.ROW_NO, Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.GridColumn6, Me.GridColumn7, Me.GridColumn8}
            col.Visible = True
            col.VisibleIndex = iIndex
            iIndex += 1
        Next
        '
        'panelPembelianOtomatis: quantity, price and total of the automatic purchase.
        '
        Me.panelPembelianOtomatis.Text = "Pembelian Otomatis"
        Me.panelPembelianOtomatis.Size = New System.Drawing.Size(360, 170)
        Me.panelPembelianOtomatis.Visible = False
        Me.panelPembelianOtomatis.Controls.Add(Me.PanelControl3)
        Me.PanelControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Dim oBeli As Object(,) = {{Me.LabelControl17, "Qty", Me.txtQty, Me.LabelControl18}, {Me.LabelControl9, "Harga Beli", Me.txtHargaBeli, Me.LabelControl15},
                                  {Me.LabelControl19, "Total", Me.txtTotalBeli, Me.LabelControl20}}
        For i As Integer = 0 To oBeli.GetUpperBound(0)
            CType(oBeli(i, 0), Control).Text = CStr(oBeli(i, 1))
            CType(oBeli(i, 0), Control).Location = New System.Drawing.Point(10, 13 + i * 28)
            CType(oBeli(i, 2), Control).Location = New System.Drawing.Point(100, 10 + i * 28)
            CType(oBeli(i, 2), Control).Size = New System.Drawing.Size(150, 20)
            CType(oBeli(i, 3), Control).Visible = False
            Me.PanelControl3.Controls.AddRange(New Control() {CType(oBeli(i, 0), Control), CType(oBeli(i, 2), Control), CType(oBeli(i, 3), Control)})
        Next
        Me.txtTotalBeli.Properties.ReadOnly = True
        Me.LabelControl4.Visible = False
        Me.LabelControl8.Visible = False
        Me.SimpleButton2.Text = "Buat Pembelian"
        Me.SimpleButton2.Location = New System.Drawing.Point(100, 100)
        Me.SimpleButton2.Size = New System.Drawing.Size(150, 30)
        Me.PanelControl3.Controls.AddRange(New Control() {Me.LabelControl4, Me.LabelControl8, Me.SimpleButton2})
        '
        'panelCetakBarcode: the barcodes to print, their column count and the print buttons.
        '
        Me.panelCetakBarcode.Text = "Cetak Barcode"
        Me.panelCetakBarcode.Size = New System.Drawing.Size(560, 360)
        Me.panelCetakBarcode.Visible = False
        Me.panelCetakBarcode.Controls.Add(Me.GridControl3)
        Me.panelCetakBarcode.Controls.Add(Me.PanelControl6)
        Me.PanelControl6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl6.Size = New System.Drawing.Size(560, 40)
        Me.CheckEdit1.Properties.Caption = "Pilih Semua"
        Me.CheckEdit1.Location = New System.Drawing.Point(8, 10)
        Me.CheckEdit1.Size = New System.Drawing.Size(100, 19)
        Me.ImageComboBoxEdit1.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("2 Kolom", CType(0, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("3 Kolom", CType(1, Short), -1)})
        Me.ImageComboBoxEdit1.Location = New System.Drawing.Point(120, 9)
        Me.ImageComboBoxEdit1.Size = New System.Drawing.Size(120, 20)
        Me.SimpleButton17.Text = "Cetak"
        Me.SimpleButton17.Location = New System.Drawing.Point(380, 5)
        Me.SimpleButton17.Size = New System.Drawing.Size(80, 30)
        Me.SimpleButton15.Text = "Close"
        Me.SimpleButton15.Location = New System.Drawing.Point(468, 5)
        Me.SimpleButton15.Size = New System.Drawing.Size(80, 30)
        Me.PanelControl6.Controls.AddRange(New Control() {Me.CheckEdit1, Me.ImageComboBoxEdit1, Me.SimpleButton17, Me.SimpleButton15})
        Me.GridControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl3.MainView = Me.GridView4
        Me.GridControl3.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.repPILIH})
        Me.GridControl3.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView4})
        Me.GridView4.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn16, Me.GridColumn17, Me.GridColumn18})
        Me.GridView4.GridControl = Me.GridControl3
        Me.GridView4.OptionsView.ShowGroupPanel = False
        Me.GridColumn16.FieldName = "IMEI"
        Me.GridColumn16.Caption = "Barcode"
        Me.GridColumn17.FieldName = "NAMA"
        Me.GridColumn17.Caption = "Nama"
        Me.GridColumn18.FieldName = "PILIH"
        Me.GridColumn18.Caption = "Pilih"
        Me.GridColumn18.ColumnEdit = Me.repPILIH
        iIndex = 0
        For Each col As DevExpress.XtraGrid.Columns.GridColumn In New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn16, Me.GridColumn17, Me.GridColumn18}
            col.Visible = True
            col.VisibleIndex = iIndex
            iIndex += 1
        Next
        '
        'frmProsesBundle
        '
        Me.ClientSize = New System.Drawing.Size(900, 560)
        Me.Controls.Add(Me.panelCetakBarcode)
        Me.Controls.Add(Me.panelPembelianOtomatis)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.PanelControl2)
        Me.KeyPreview = True
        Me.Name = "frmProsesBundle"
        Me.Text = "Proses Bundle"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Public WithEvents grdGrid As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ROW_NO As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl7 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cmdCetak As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdKeluar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdTabel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSimpan As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdHapus As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdUbah As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdTambah As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtNamaKel As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtKlpBarang As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtKodeBarang As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaBarang As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtFaktur As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtRef As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dtTgl As DevExpress.XtraEditors.DateEdit
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents panelCetakBarcode As DevExpress.XtraEditors.GroupControl
    Friend WithEvents CheckEdit1 As DevExpress.XtraEditors.CheckEdit
    Public WithEvents GridControl3 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView4 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn16 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn17 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn18 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repPILIH As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents PanelControl6 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SimpleButton17 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton15 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents repBarang As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repDelete As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
End Class
