Partial Class frMPELANGGAN
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents txtNamaKlpHarga As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl26 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtKlpHarga As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl25 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl24 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtBatasKredit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl23 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtKreditLimit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl22 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtDisc As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl21 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl20 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl19 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaSalesman As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtNamaKlp As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl18 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl17 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtEmail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtHP As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtFax As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtKontak As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtKode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtTelp As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtAL2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtNama As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtAL1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtKlp As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtSalesman As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtNPWP As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cboPiutang As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtTerms As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cmdKeluar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdTabel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdCetak As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSimpan As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdHapus As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdUbah As DevExpress.XtraEditors.SimpleButton

    ''' <summary>
    ''' The customer window: the customer's fields in two columns above, the documents with a
    ''' receivable balance below, and the toolbar at the bottom.
    ''' </summary>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.txtKode = New DevExpress.XtraEditors.TextEdit()
        Me.txtNama = New DevExpress.XtraEditors.TextEdit()
        Me.txtKontak = New DevExpress.XtraEditors.TextEdit()
        Me.txtAL1 = New DevExpress.XtraEditors.TextEdit()
        Me.txtAL2 = New DevExpress.XtraEditors.TextEdit()
        Me.txtTelp = New DevExpress.XtraEditors.TextEdit()
        Me.txtFax = New DevExpress.XtraEditors.TextEdit()
        Me.txtHP = New DevExpress.XtraEditors.TextEdit()
        Me.txtEmail = New DevExpress.XtraEditors.TextEdit()
        Me.txtNPWP = New DevExpress.XtraEditors.TextEdit()
        Me.txtKlp = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNamaKlp = New DevExpress.XtraEditors.TextEdit()
        Me.txtSalesman = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNamaSalesman = New DevExpress.XtraEditors.TextEdit()
        Me.txtKlpHarga = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNamaKlpHarga = New DevExpress.XtraEditors.TextEdit()
        Me.cboPiutang = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.txtTerms = New DevExpress.XtraEditors.SpinEdit()
        Me.txtDisc = New DevExpress.XtraEditors.SpinEdit()
        Me.cboTipePelanggan = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.txtKreditLimit = New DevExpress.XtraEditors.SpinEdit()
        Me.txtBatasKredit = New DevExpress.XtraEditors.SpinEdit()
        Me.txtSaldoPiutang = New DevExpress.XtraEditors.SpinEdit()
        Me.cmdRefreshPiutang = New DevExpress.XtraEditors.SimpleButton()
        Me.lblToko = New DevExpress.XtraEditors.LabelControl()
        Me.txtToko = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaToko = New DevExpress.XtraEditors.TextEdit()
        Me.chkAktif = New DevExpress.XtraEditors.CheckEdit()
        Me.chkPelangganUmum = New DevExpress.XtraEditors.CheckEdit()
        Me.chkIsiKTP = New DevExpress.XtraEditors.CheckEdit()
        Me.cmdRefreshAllPiutang = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdPrev = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdNext = New DevExpress.XtraEditors.SimpleButton()
        Me.panelHistorisHutang = New DevExpress.XtraEditors.GroupControl()
        Me.GridControl2 = New DevExpress.XtraGrid.GridControl()
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.cmdTambah = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdUbah = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdHapus = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSimpan = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdCetak = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdTabel = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdKeluar = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        TambahBaris(Me.PanelControl1, 0, 0, "Kode", {Me.txtKode}, {100})
        TambahBaris(Me.PanelControl1, 0, 1, "Nama", {Me.txtNama}, {300})
        TambahBaris(Me.PanelControl1, 0, 2, "Kontak", {Me.txtKontak}, {300})
        TambahBaris(Me.PanelControl1, 0, 3, "Alamat", {Me.txtAL1}, {300})
        TambahBaris(Me.PanelControl1, 0, 4, "", {Me.txtAL2}, {300})
        TambahBaris(Me.PanelControl1, 0, 5, "Telp.", {Me.txtTelp}, {300})
        TambahBaris(Me.PanelControl1, 0, 6, "Fax", {Me.txtFax}, {150})
        TambahBaris(Me.PanelControl1, 0, 7, "HP", {Me.txtHP}, {150})
        TambahBaris(Me.PanelControl1, 0, 8, "Email", {Me.txtEmail}, {300})
        TambahBaris(Me.PanelControl1, 0, 9, "NPWP", {Me.txtNPWP}, {200})
        TambahBaris(Me.PanelControl1, 0, 10, "Kelompok", {Me.txtKlp, Me.txtNamaKlp}, {90, 206})
        TambahBaris(Me.PanelControl1, 0, 11, "Salesman", {Me.txtSalesman, Me.txtNamaSalesman}, {90, 206})
        TambahBaris(Me.PanelControl1, 1, 0, "Klp. Harga", {Me.txtKlpHarga, Me.txtNamaKlpHarga}, {90, 166})
        TambahBaris(Me.PanelControl1, 1, 1, "Piutang", {Me.cboPiutang}, {120})
        TambahBaris(Me.PanelControl1, 1, 2, "Terms (hari)", {Me.txtTerms}, {60})
        TambahBaris(Me.PanelControl1, 1, 3, "Diskon (%)", {Me.txtDisc}, {60})
        TambahBaris(Me.PanelControl1, 1, 4, "Tipe", {Me.cboTipePelanggan}, {120})
        TambahBaris(Me.PanelControl1, 1, 5, "Kredit Limit", {Me.txtKreditLimit}, {130})
        TambahBaris(Me.PanelControl1, 1, 6, "Batas Kredit", {Me.txtBatasKredit}, {130})
        TambahBaris(Me.PanelControl1, 1, 7, "Saldo Piutang", {Me.txtSaldoPiutang, Me.cmdRefreshPiutang}, {130, 120})
        TambahBaris(Me.PanelControl1, 1, 8, Me.lblToko, "Cabang", {Me.txtToko}, {90})
        TambahBaris(Me.PanelControl1, 1, 9, Me.LabelControl9, "Nama Cabang", {Me.txtNamaToko}, {256})
        TambahBaris(Me.PanelControl1, 1, 10, "", {Me.chkAktif, Me.chkPelangganUmum, Me.chkIsiKTP}, {70, 120, 90})
        TambahBaris(Me.PanelControl1, 1, 11, "", {Me.cmdRefreshAllPiutang, Me.cmdPrev, Me.cmdNext}, {160, 48, 48})
        Me.txtKlp.Properties.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton())
        Me.txtSalesman.Properties.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton())
        Me.txtKlpHarga.Properties.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton())
        Me.txtToko.Properties.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton())
        Me.txtNamaSalesman.Properties.ReadOnly = True
        Me.txtNamaKlpHarga.Properties.ReadOnly = True
        Me.txtNamaToko.Properties.ReadOnly = True
        Me.txtSaldoPiutang.Properties.ReadOnly = True
        Me.cboPiutang.Properties.Items.AddRange(New Object() {"1. Ya", "2. Tidak"})
        Me.cboTipePelanggan.Properties.Items.AddRange(New Object() {"1.RETAIL", "2.GROSIR", "3.MEMBER"})
        Me.cmdRefreshPiutang.Text = "Refresh Piutang"
        Me.chkAktif.Text = "Aktif"
        Me.chkPelangganUmum.Text = "Pelanggan Umum"
        Me.chkIsiKTP.Text = "Wajib KTP"
        Me.cmdRefreshAllPiutang.Text = "Refresh Semua Piutang"
        Me.cmdPrev.Text = "<"
        Me.cmdNext.Text = ">"
        AturJendela(Me, "Master Pelanggan", Me.GroupControl1, Me.PanelControl1, 350, Me.panelHistorisHutang, Me.GridControl2, Me.GridView3,
                    Me.PanelControl2, Me.cmdTambah, Me.cmdUbah, Me.cmdHapus, Me.cmdSimpan, Me.cmdCetak, Me.cmdTabel, Me.cmdKeluar)
        Me.Name = "frMPELANGGAN"
        Me.ResumeLayout(False)
    End Sub

    ''' <summary>
    ''' Puts one row on a master window's field panel: a caption in column iKolom (0 or 1) and the
    ''' controls after it, left to right, with the given widths. frMSUPPLIER lays out its rows here too.
    ''' </summary>
    Friend Shared Sub TambahBaris(ByVal pnl As System.Windows.Forms.Control, ByVal iKolom As Integer, ByVal iBaris As Integer, ByVal lbl As DevExpress.XtraEditors.LabelControl, ByVal sLabel As String, ByVal ctl() As System.Windows.Forms.Control, ByVal iLebar() As Integer)
        lbl.Text = sLabel
        lbl.Location = New System.Drawing.Point(10 + 440 * iKolom, 13 + 26 * iBaris)
        pnl.Controls.Add(lbl)
        Dim x As Integer = 110 + 440 * iKolom
        For i As Integer = 0 To ctl.Length - 1
            ctl(i).Location = New System.Drawing.Point(x, 10 + 26 * iBaris)
            ctl(i).Size = New System.Drawing.Size(iLebar(i), 22)
            pnl.Controls.Add(ctl(i))
            x += iLebar(i) + 4
        Next
    End Sub

    Friend Shared Sub TambahBaris(ByVal pnl As System.Windows.Forms.Control, ByVal iKolom As Integer, ByVal iBaris As Integer, ByVal sLabel As String, ByVal ctl() As System.Windows.Forms.Control, ByVal iLebar() As Integer)
        TambahBaris(pnl, iKolom, iBaris, New DevExpress.XtraEditors.LabelControl(), sLabel, ctl, iLebar)
    End Sub

    ''' <summary>
    ''' Lays out a master window around its field panel: the fields in a group box docked at the top
    ''' (with the window's title), the grid of documents still open below it, and the toolbar
    ''' docked at the bottom with Tambah, Ubah, Hapus, Simpan, Cetak, Tabel and Keluar in a row,
    ''' each with its function key. frMSUPPLIER is laid out here too.
    ''' </summary>
    Friend Shared Sub AturJendela(ByVal frm As DevExpress.XtraEditors.XtraForm, ByVal sJudul As String, ByVal grpIsi As DevExpress.XtraEditors.GroupControl, ByVal pnlIsi As DevExpress.XtraEditors.PanelControl, ByVal iTinggiIsi As Integer,
                                  ByVal grpFaktur As DevExpress.XtraEditors.GroupControl, ByVal grdFaktur As DevExpress.XtraGrid.GridControl, ByVal gvFaktur As DevExpress.XtraGrid.Views.Grid.GridView,
                                  ByVal pnlTombol As DevExpress.XtraEditors.PanelControl, ByVal ParamArray cmd() As DevExpress.XtraEditors.SimpleButton)
        pnlIsi.Dock = System.Windows.Forms.DockStyle.Fill
        pnlIsi.Name = "PanelControl1"
        grpIsi.Controls.Add(pnlIsi)
        grpIsi.Dock = System.Windows.Forms.DockStyle.Top
        grpIsi.Name = "GroupControl1"
        grpIsi.Size = New System.Drawing.Size(900, iTinggiIsi)
        grpIsi.Text = sJudul
        grdFaktur.MainView = gvFaktur
        grdFaktur.Dock = System.Windows.Forms.DockStyle.Fill
        grdFaktur.Name = "GridControl2"
        gvFaktur.OptionsBehavior.ReadOnly = True
        grpFaktur.Controls.Add(grdFaktur)
        grpFaktur.Dock = System.Windows.Forms.DockStyle.Fill
        grpFaktur.Name = "panelHistorisHutang"
        grpFaktur.Text = "Faktur yang belum lunas"
        Dim sText() As String = {"Tambah [F4]", "Ubah [F5]", "Hapus [F6]", "Simpan [F12]", "Cetak [F8]", "Tabel [F7]", "Keluar [Esc]"}
        For i As Integer = 0 To cmd.Length - 1
            cmd(i).Text = sText(i)
            cmd(i).Location = New System.Drawing.Point(8 + 112 * i, 8)
            cmd(i).Size = New System.Drawing.Size(108, 34)
            pnlTombol.Controls.Add(cmd(i))
        Next
        pnlTombol.Dock = System.Windows.Forms.DockStyle.Bottom
        pnlTombol.Size = New System.Drawing.Size(900, 50)
        pnlTombol.Name = "PanelControl2"
        frm.ClientSize = New System.Drawing.Size(900, iTinggiIsi + 250)
        frm.Controls.Add(grpFaktur)
        frm.Controls.Add(grpIsi)
        frm.Controls.Add(pnlTombol)
        frm.KeyPreview = True
        frm.Text = sJudul
    End Sub
End Class
