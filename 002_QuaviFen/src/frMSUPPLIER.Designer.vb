Partial Class frMSUPPLIER
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The supplier window: the supplier's fields in two columns above, the documents with a
    ''' payable balance below, and the toolbar at the bottom (rows and buttons placed as on
    ''' frMPELANGGAN).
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
        Me.txtNoSeri = New DevExpress.XtraEditors.TextEdit()
        Me.cboHutang = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.txtTerms = New DevExpress.XtraEditors.SpinEdit()
        Me.txtDisc = New DevExpress.XtraEditors.SpinEdit()
        Me.txtKreditLimit = New DevExpress.XtraEditors.SpinEdit()
        Me.txtBatasKredit = New DevExpress.XtraEditors.SpinEdit()
        Me.txtSaldoHutang = New DevExpress.XtraEditors.SpinEdit()
        Me.cmdRefreshHutang = New DevExpress.XtraEditors.SimpleButton()
        Me.lblToko = New DevExpress.XtraEditors.LabelControl()
        Me.txtToko = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaToko = New DevExpress.XtraEditors.TextEdit()
        Me.chkAktif = New DevExpress.XtraEditors.CheckEdit()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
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
        frMPELANGGAN.TambahBaris(Me.PanelControl1, 0, 0, "Kode", {Me.txtKode}, {100})
        frMPELANGGAN.TambahBaris(Me.PanelControl1, 0, 1, "Nama", {Me.txtNama}, {300})
        frMPELANGGAN.TambahBaris(Me.PanelControl1, 0, 2, "Kontak", {Me.txtKontak}, {300})
        frMPELANGGAN.TambahBaris(Me.PanelControl1, 0, 3, "Alamat", {Me.txtAL1}, {300})
        frMPELANGGAN.TambahBaris(Me.PanelControl1, 0, 4, "", {Me.txtAL2}, {300})
        frMPELANGGAN.TambahBaris(Me.PanelControl1, 0, 5, "Telp.", {Me.txtTelp}, {300})
        frMPELANGGAN.TambahBaris(Me.PanelControl1, 0, 6, "Fax", {Me.txtFax}, {150})
        frMPELANGGAN.TambahBaris(Me.PanelControl1, 0, 7, "HP", {Me.txtHP}, {150})
        frMPELANGGAN.TambahBaris(Me.PanelControl1, 0, 8, "Email", {Me.txtEmail}, {300})
        frMPELANGGAN.TambahBaris(Me.PanelControl1, 0, 9, "NPWP", {Me.txtNPWP}, {200})
        frMPELANGGAN.TambahBaris(Me.PanelControl1, 0, 10, "Kelompok", {Me.txtKlp, Me.txtNamaKlp}, {90, 206})
        frMPELANGGAN.TambahBaris(Me.PanelControl1, 1, 0, "No. Seri", {Me.txtNoSeri}, {150})
        frMPELANGGAN.TambahBaris(Me.PanelControl1, 1, 1, "Hutang", {Me.cboHutang}, {120})
        frMPELANGGAN.TambahBaris(Me.PanelControl1, 1, 2, "Terms (hari)", {Me.txtTerms}, {60})
        frMPELANGGAN.TambahBaris(Me.PanelControl1, 1, 3, "Diskon (%)", {Me.txtDisc}, {60})
        frMPELANGGAN.TambahBaris(Me.PanelControl1, 1, 4, "Kredit Limit", {Me.txtKreditLimit}, {130})
        frMPELANGGAN.TambahBaris(Me.PanelControl1, 1, 5, "Batas Kredit", {Me.txtBatasKredit}, {130})
        frMPELANGGAN.TambahBaris(Me.PanelControl1, 1, 6, "Saldo Hutang", {Me.txtSaldoHutang, Me.cmdRefreshHutang}, {130, 120})
        frMPELANGGAN.TambahBaris(Me.PanelControl1, 1, 7, Me.lblToko, "Cabang", {Me.txtToko}, {90})
        frMPELANGGAN.TambahBaris(Me.PanelControl1, 1, 8, Me.LabelControl8, "Nama Cabang", {Me.txtNamaToko}, {256})
        frMPELANGGAN.TambahBaris(Me.PanelControl1, 1, 9, "", {Me.chkAktif}, {70})
        frMPELANGGAN.TambahBaris(Me.PanelControl1, 1, 10, "", {Me.SimpleButton1, Me.cmdPrev, Me.cmdNext}, {160, 48, 48})
        Me.txtKlp.Properties.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton())
        Me.txtToko.Properties.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton())
        Me.txtNamaToko.Properties.ReadOnly = True
        Me.txtSaldoHutang.Properties.ReadOnly = True
        Me.cboHutang.Properties.Items.AddRange(New Object() {"1. Ya", "2. Tidak"})
        Me.cmdRefreshHutang.Text = "Refresh Hutang"
        Me.chkAktif.Text = "Aktif"
        Me.SimpleButton1.Text = "Refresh Semua Hutang"
        Me.cmdPrev.Text = "<"
        Me.cmdNext.Text = ">"
        frMPELANGGAN.AturJendela(Me, "Master Supplier", Me.GroupControl1, Me.PanelControl1, 330, Me.panelHistorisHutang, Me.GridControl2, Me.GridView3,
                    Me.PanelControl2, Me.cmdTambah, Me.cmdUbah, Me.cmdHapus, Me.cmdSimpan, Me.cmdCetak, Me.cmdTabel, Me.cmdKeluar)
        Me.Name = "frMSUPPLIER"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents txtNoSeri As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl18 As DevExpress.XtraEditors.LabelControl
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
    Friend WithEvents txtNamaKlp As DevExpress.XtraEditors.TextEdit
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
    Friend WithEvents txtNPWP As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cboHutang As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtTerms As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cmdKeluar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdTabel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdCetak As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSimpan As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdHapus As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdUbah As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdTambah As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents chkAktif As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl33 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl32 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl31 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl30 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl26 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl45 As DevExpress.XtraEditors.LabelControl

End Class
