<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmParameterSystem
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'Creates the controls that the parts below lay out, in the order of their declarations.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.DETab = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage5 = New DevExpress.XtraTab.XtraTabPage()
        Me.txtBackupPath = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl61 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaPelangganUmum = New DevExpress.XtraEditors.TextEdit()
        Me.txtPelangganUmum = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl54 = New DevExpress.XtraEditors.LabelControl()
        Me.txtKomisiSales = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl53 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl52 = New DevExpress.XtraEditors.LabelControl()
        Me.GroupControl7 = New DevExpress.XtraEditors.GroupControl()
        Me.txtPOSTeksJalan = New DevExpress.XtraEditors.MemoEdit()
        Me.GroupControl4 = New DevExpress.XtraEditors.GroupControl()
        Me.txtNamaGD8 = New DevExpress.XtraEditors.TextEdit()
        Me.txtGD8 = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl41 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl40 = New DevExpress.XtraEditors.LabelControl()
        Me.txtLevel = New DevExpress.XtraEditors.ButtonEdit()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.cboFormLogin = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl47 = New DevExpress.XtraEditors.LabelControl()
        Me.XtraTabPage8 = New DevExpress.XtraTab.XtraTabPage()
        Me.cboTampilDiscPajakLain2 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl69 = New DevExpress.XtraEditors.LabelControl()
        Me.GroupControl9 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl64 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl65 = New DevExpress.XtraEditors.LabelControl()
        Me.cboPopUpLevel1 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl66 = New DevExpress.XtraEditors.LabelControl()
        Me.cboPopUpLevel2 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cboPopUpLevel3 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cboTglMundur = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl63 = New DevExpress.XtraEditors.LabelControl()
        Me.cboProtekPrinTJUAL = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl62 = New DevExpress.XtraEditors.LabelControl()
        Me.XtraTabPage1 = New DevExpress.XtraTab.XtraTabPage()
        Me.txtKota = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl67 = New DevExpress.XtraEditors.LabelControl()
        Me.txtPrefiksKode = New DevExpress.XtraEditors.TextEdit()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.GroupControl6 = New DevExpress.XtraEditors.GroupControl()
        Me.rgHPP = New DevExpress.XtraEditors.RadioGroup()
        Me.LabelControl32 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl31 = New DevExpress.XtraEditors.LabelControl()
        Me.cboCabang = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.GroupControl5 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl51 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl50 = New DevExpress.XtraEditors.LabelControl()
        Me.cboAuthorized1 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl30 = New DevExpress.XtraEditors.LabelControl()
        Me.cboAuthorized2 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cboAuthorized3 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl29 = New DevExpress.XtraEditors.LabelControl()
        Me.txtKodeCabang = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl28 = New DevExpress.XtraEditors.LabelControl()
        Me.txtFax = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNama = New DevExpress.XtraEditors.TextEdit()
        Me.txtTelp = New DevExpress.XtraEditors.TextEdit()
        Me.txtAL2 = New DevExpress.XtraEditors.TextEdit()
        Me.txtAL1 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.txtFakturFooter = New DevExpress.XtraEditors.MemoEdit()
        Me.XtraTabPage2 = New DevExpress.XtraTab.XtraTabPage()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.txtP17 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl45 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNo17 = New DevExpress.XtraEditors.SpinEdit()
        Me.txtP16 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl44 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNo16 = New DevExpress.XtraEditors.SpinEdit()
        Me.txtP13 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl24 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNo13 = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.txtP12 = New DevExpress.XtraEditors.TextEdit()
        Me.txtNo7 = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.txtP7 = New DevExpress.XtraEditors.TextEdit()
        Me.txtNo12 = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl()
        Me.txtP11 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl20 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNo8 = New DevExpress.XtraEditors.SpinEdit()
        Me.txtNo11 = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl21 = New DevExpress.XtraEditors.LabelControl()
        Me.txtP10 = New DevExpress.XtraEditors.TextEdit()
        Me.txtP8 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl22 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNo9 = New DevExpress.XtraEditors.SpinEdit()
        Me.txtNo10 = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl23 = New DevExpress.XtraEditors.LabelControl()
        Me.txtP9 = New DevExpress.XtraEditors.TextEdit()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.txtP20 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNo20 = New DevExpress.XtraEditors.SpinEdit()
        Me.txtP19 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNo19 = New DevExpress.XtraEditors.SpinEdit()
        Me.txtP18 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl49 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNo18 = New DevExpress.XtraEditors.SpinEdit()
        Me.txtP15 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl42 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNo15 = New DevExpress.XtraEditors.SpinEdit()
        Me.txtP14 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl27 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNo14 = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.txtP6 = New DevExpress.XtraEditors.TextEdit()
        Me.txtNo1 = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.txtP1 = New DevExpress.XtraEditors.TextEdit()
        Me.txtNo6 = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.txtP5 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNo2 = New DevExpress.XtraEditors.SpinEdit()
        Me.txtNo5 = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.txtP4 = New DevExpress.XtraEditors.TextEdit()
        Me.txtP2 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNo3 = New DevExpress.XtraEditors.SpinEdit()
        Me.txtNo4 = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.txtP3 = New DevExpress.XtraEditors.TextEdit()
        Me.XtraTabPage6 = New DevExpress.XtraTab.XtraTabPage()
        Me.PictureEdit4 = New DevExpress.XtraEditors.PictureEdit()
        Me.PictureEdit3 = New DevExpress.XtraEditors.PictureEdit()
        Me.XtraTabPage3 = New DevExpress.XtraTab.XtraTabPage()
        Me.PictureEdit2 = New DevExpress.XtraEditors.PictureEdit()
        Me.PictureEdit1 = New DevExpress.XtraEditors.PictureEdit()
        Me.XtraTabPage4 = New DevExpress.XtraTab.XtraTabPage()
        Me.LabelControl26 = New DevExpress.XtraEditors.LabelControl()
        Me.txtReportF = New DevExpress.XtraEditors.TextEdit()
        Me.txtReportH = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl25 = New DevExpress.XtraEditors.LabelControl()
        Me.XtraTabPage7 = New DevExpress.XtraTab.XtraTabPage()
        Me.GroupControl8 = New DevExpress.XtraEditors.GroupControl()
        Me.txtEmailCC = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl60 = New DevExpress.XtraEditors.LabelControl()
        Me.txtEmailPort = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl59 = New DevExpress.XtraEditors.LabelControl()
        Me.chkEmailDefault = New DevExpress.XtraEditors.CheckEdit()
        Me.txtEmailDomain = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl58 = New DevExpress.XtraEditors.LabelControl()
        Me.txtEmailPassword = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl57 = New DevExpress.XtraEditors.LabelControl()
        Me.txtEmailPengirim = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl56 = New DevExpress.XtraEditors.LabelControl()
        Me.txtEmailPenerima = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl55 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.cmdKeluar = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSimpan = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdUbah = New DevExpress.XtraEditors.SimpleButton()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.BackstageViewControl1 = New DevExpress.XtraBars.Ribbon.BackstageViewControl()
        Me.BackstageViewClientControl1 = New DevExpress.XtraBars.Ribbon.BackstageViewClientControl()
        Me.BackstageViewClientControl2 = New DevExpress.XtraBars.Ribbon.BackstageViewClientControl()
        Me.BackstageViewClientControl3 = New DevExpress.XtraBars.Ribbon.BackstageViewClientControl()
        Me.BackstageViewTabItem1 = New DevExpress.XtraBars.Ribbon.BackstageViewTabItem()
        Me.BackstageViewTabItem2 = New DevExpress.XtraBars.Ribbon.BackstageViewTabItem()
        Me.BackstageViewTabItem3 = New DevExpress.XtraBars.Ribbon.BackstageViewTabItem()
        Me.GroupControl10 = New DevExpress.XtraEditors.GroupControl()
        Me.GroupControl11 = New DevExpress.XtraEditors.GroupControl()
        Me.GroupControl12 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl71 = New DevExpress.XtraEditors.LabelControl()
        Me.txtHitHPP = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.txtHitBiaya = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.LabelControl72 = New DevExpress.XtraEditors.LabelControl()
        Me.GroupControl13 = New DevExpress.XtraEditors.GroupControl()
        Me.BackstageViewItemSeparator1 = New DevExpress.XtraBars.Ribbon.BackstageViewItemSeparator()
        Me.GroupControl15 = New DevExpress.XtraEditors.GroupControl()
        Me.GroupControl14 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl73 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl76 = New DevExpress.XtraEditors.LabelControl()
        Me.cboPD_portname = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.LabelControl74 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl77 = New DevExpress.XtraEditors.LabelControl()
        Me.cboCashDrawerPort = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.LabelControl78 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl75 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl81 = New DevExpress.XtraEditors.LabelControl()
        Me.cboPD_parity = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.LabelControl82 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl79 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl80 = New DevExpress.XtraEditors.LabelControl()
        Me.txtPD_baudrate = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl85 = New DevExpress.XtraEditors.LabelControl()
        Me.cboPD_stopbits = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.LabelControl86 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl83 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl84 = New DevExpress.XtraEditors.LabelControl()
        Me.txtPD_databits = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl90 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl89 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl88 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl87 = New DevExpress.XtraEditors.LabelControl()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LabelControl94 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl93 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl92 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl91 = New DevExpress.XtraEditors.LabelControl()
        Me.txtPD_line1 = New DevExpress.XtraEditors.TextEdit()
        Me.txtPD_line2 = New DevExpress.XtraEditors.TextEdit()
        Me.txtFooterPOS = New DevExpress.XtraEditors.MemoEdit()
        Me.LabelControl101 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl100 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl99 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl98 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl97 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl96 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl95 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl113 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl112 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl116 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl115 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl111 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl120 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl121 = New DevExpress.XtraEditors.LabelControl()
        Me.txtAutolockTempo = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl122 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl117 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl118 = New DevExpress.XtraEditors.LabelControl()
        Me.txtAutolockHari = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl119 = New DevExpress.XtraEditors.LabelControl()
        Me.cboHargaBeliAkhir = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl123 = New DevExpress.XtraEditors.LabelControl()
        Me.cboHargaTransferGudang = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl124 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl134 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl133 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl135 = New DevExpress.XtraEditors.LabelControl()
        Me.txtPelangganSendiri = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl136 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaPelangganSendiri = New DevExpress.XtraEditors.TextEdit()
        Me.txtFooterService = New DevExpress.XtraEditors.MemoEdit()
        Me.PanelControl4 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl137 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl138 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl143 = New DevExpress.XtraEditors.LabelControl()
        Me.cboAlamatTransferGudang = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl142 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl5 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl147 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl148 = New DevExpress.XtraEditors.LabelControl()
        Me.txtFooterGanti = New DevExpress.XtraEditors.MemoEdit()
        Me.LabelControl149 = New DevExpress.XtraEditors.LabelControl()
        Me.cboTampilCetakJual = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl150 = New DevExpress.XtraEditors.LabelControl()
        Me.BackstageViewClientControl5 = New DevExpress.XtraBars.Ribbon.BackstageViewClientControl()
        Me.PanelControl6 = New DevExpress.XtraEditors.PanelControl()
        Me.menuRandom = New DevExpress.XtraBars.Ribbon.BackstageViewTabItem()
        Me.PictureEdit5 = New DevExpress.XtraEditors.PictureEdit()
        Me.LabelControl155 = New DevExpress.XtraEditors.LabelControl()
        Me.cboLevelHargaJual = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl156 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl157 = New DevExpress.XtraEditors.LabelControl()
        Me.cboLRHargaUnit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl158 = New DevExpress.XtraEditors.LabelControl()
        Me.BackstageViewClientControl6 = New DevExpress.XtraBars.Ribbon.BackstageViewClientControl()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl125 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl126 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl127 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl128 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaGDSelesai = New DevExpress.XtraEditors.TextEdit()
        Me.txtGDSelesai = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl129 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaGDExternal = New DevExpress.XtraEditors.TextEdit()
        Me.txtGDExternal = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl130 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaGDInternal = New DevExpress.XtraEditors.TextEdit()
        Me.txtGDInternal = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl131 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaGDUtama = New DevExpress.XtraEditors.TextEdit()
        Me.txtGDUtama = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl132 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl110 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl109 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl108 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl107 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl106 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl105 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl104 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl103 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl102 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaTipeBayar = New DevExpress.XtraEditors.TextEdit()
        Me.txtNamaGD9 = New DevExpress.XtraEditors.TextEdit()
        Me.txtTipeBayar = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl46 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl43 = New DevExpress.XtraEditors.LabelControl()
        Me.txtGD9 = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl48 = New DevExpress.XtraEditors.LabelControl()
        Me.txtLevelHBeli = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNamaGD7 = New DevExpress.XtraEditors.TextEdit()
        Me.txtGD7 = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNamaGD6 = New DevExpress.XtraEditors.TextEdit()
        Me.txtGD6 = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNamaGD5 = New DevExpress.XtraEditors.TextEdit()
        Me.txtGD5 = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNamaGD4 = New DevExpress.XtraEditors.TextEdit()
        Me.txtGD4 = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNamaGD3 = New DevExpress.XtraEditors.TextEdit()
        Me.txtGD3 = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNamaGD2 = New DevExpress.XtraEditors.TextEdit()
        Me.txtGD2 = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNamaGD1 = New DevExpress.XtraEditors.TextEdit()
        Me.txtGD1 = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl33 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl34 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl35 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl36 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl37 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl38 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl39 = New DevExpress.XtraEditors.LabelControl()
        Me.BackstageViewTabItem5 = New DevExpress.XtraBars.Ribbon.BackstageViewTabItem()
        Me.LabelControl163 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl164 = New DevExpress.XtraEditors.LabelControl()
        Me.txtFooterService2 = New DevExpress.XtraEditors.MemoEdit()
        Me.LabelControl165 = New DevExpress.XtraEditors.LabelControl()
        Me.cboDefaultHJual = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl166 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl167 = New DevExpress.XtraEditors.LabelControl()
        Me.cboMLogin_GD = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl168 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl170 = New DevExpress.XtraEditors.LabelControl()
        Me.cboRefJualDuplikat = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl171 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl172 = New DevExpress.XtraEditors.LabelControl()
        Me.cboHppGridJual = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl173 = New DevExpress.XtraEditors.LabelControl()
        Me.cboHppRefundLR = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl174 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl175 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl176 = New DevExpress.XtraEditors.LabelControl()
        Me.txtPersenTotalLR = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl177 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl178 = New DevExpress.XtraEditors.LabelControl()
        Me.cboRubahHargaTGD = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl183 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl184 = New DevExpress.XtraEditors.LabelControl()
        Me.cboTampilSalesman = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl181 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl182 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl169 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl185 = New DevExpress.XtraEditors.LabelControl()
        Me.cboTampilKeGD = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl186 = New DevExpress.XtraEditors.LabelControl()
        Me.cboShowPiutangJual = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl189 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl190 = New DevExpress.XtraEditors.LabelControl()
        Me.cboShowHutangBeli = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl187 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl188 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl191 = New DevExpress.XtraEditors.LabelControl()
        Me.cboRefBeliDuplikat = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl192 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNPWP = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl193 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl194 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl195 = New DevExpress.XtraEditors.LabelControl()
        Me.dtTglPKP = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl196 = New DevExpress.XtraEditors.LabelControl()
        Me.txtRumusRandomCode = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl152 = New DevExpress.XtraEditors.LabelControl()
        Me.cboRandomCode = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.PanelControl7 = New DevExpress.XtraEditors.PanelControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.PanelControl8 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl9 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl154 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl197 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl199 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl198 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl200 = New DevExpress.XtraEditors.LabelControl()
        Me.PictureEdit6 = New DevExpress.XtraEditors.PictureEdit()
        Me.PictureEdit7 = New DevExpress.XtraEditors.PictureEdit()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupControl16 = New DevExpress.XtraEditors.GroupControl()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.cboNotaJualLogo = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl202 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl203 = New DevExpress.XtraEditors.LabelControl()
        Me.cboPesanBackupDB = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl204 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl205 = New DevExpress.XtraEditors.LabelControl()
        Me.GroupControl17 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl206 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl207 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl208 = New DevExpress.XtraEditors.LabelControl()
        Me.txtOtorisasiUser3 = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtOtorisasiUser2 = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtOtorisasiUser1 = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl209 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl210 = New DevExpress.XtraEditors.LabelControl()
        Me.txtFooterStructPOS = New DevExpress.XtraEditors.MemoEdit()
        Me.PanelControl10 = New DevExpress.XtraEditors.PanelControl()
        Me.cboTampilanPrompt = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl211 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl212 = New DevExpress.XtraEditors.LabelControl()
        Me.cboDefaultPPn = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl213 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl214 = New DevExpress.XtraEditors.LabelControl()
        Me.txtPPnPenjualanRetail = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl221 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl222 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl223 = New DevExpress.XtraEditors.LabelControl()
        Me.txtPPnPenjualan = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl218 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl219 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl220 = New DevExpress.XtraEditors.LabelControl()
        Me.txtPPnPembelian = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl215 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl216 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl217 = New DevExpress.XtraEditors.LabelControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.PanelControl11 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl159 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl160 = New DevExpress.XtraEditors.LabelControl()
        Me.cboOtorisasiSNJual = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl201 = New DevExpress.XtraEditors.LabelControl()
        Me.txtBatasLunasFaktur = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl179 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl141 = New DevExpress.XtraEditors.LabelControl()
        Me.cboPesanOtorisasiJual = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl140 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl180 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl139 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl144 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl146 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl145 = New DevExpress.XtraEditors.LabelControl()
        Me.txtBatasCetakFaktur = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl70 = New DevExpress.XtraEditors.LabelControl()
        Me.txtBatasFaktur = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl68 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl114 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl162 = New DevExpress.XtraEditors.LabelControl()
        Me.cboOtorisasiRefund2x = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl161 = New DevExpress.XtraEditors.LabelControl()
        Me.cboTampilRandomCode = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl153 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl151 = New DevExpress.XtraEditors.LabelControl()
        Me.cboOtorisasiJTempoJual = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl224 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl225 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl226 = New DevExpress.XtraEditors.LabelControl()
        Me.BackstageViewClientControl4 = New DevExpress.XtraBars.Ribbon.BackstageViewClientControl()
        Me.BackstageViewTabItem4 = New DevExpress.XtraBars.Ribbon.BackstageViewTabItem()
        Me.GroupControl18 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl227 = New DevExpress.XtraEditors.LabelControl()
        Me.txtJF1 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl228 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl229 = New DevExpress.XtraEditors.LabelControl()
        Me.txtJF2 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl230 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl233 = New DevExpress.XtraEditors.LabelControl()
        Me.txtJF4 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl234 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl231 = New DevExpress.XtraEditors.LabelControl()
        Me.txtJF3 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl232 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl235 = New DevExpress.XtraEditors.LabelControl()
        Me.txtJF8 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl236 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl237 = New DevExpress.XtraEditors.LabelControl()
        Me.txtJF7 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl238 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl239 = New DevExpress.XtraEditors.LabelControl()
        Me.txtJF6 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl240 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl241 = New DevExpress.XtraEditors.LabelControl()
        Me.txtJF5 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl242 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl243 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl244 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl245 = New DevExpress.XtraEditors.LabelControl()
        Me.cboRefTerimaServiceDuplikat = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl246 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl247 = New DevExpress.XtraEditors.LabelControl()
        Me.cboRefGantiServiceDuplikat = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl248 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl249 = New DevExpress.XtraEditors.LabelControl()
        Me.cboKirimReturServiceSupp = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl250 = New DevExpress.XtraEditors.LabelControl()
        Me.cboCaraBukaOtorisasi = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl251 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl252 = New DevExpress.XtraEditors.LabelControl()
        Me.cboOtorisasiHapusSN = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl253 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl254 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl255 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl256 = New DevExpress.XtraEditors.LabelControl()
        Me.cboSerahTerimaGudang = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl257 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl258 = New DevExpress.XtraEditors.LabelControl()
        Me.cboHPPLabaRugi = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl259 = New DevExpress.XtraEditors.LabelControl()
        Me.cboFormSNJual = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl260 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl261 = New DevExpress.XtraEditors.LabelControl()
        Me.cboTombolLayar = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl262 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl263 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl12 = New DevExpress.XtraEditors.PanelControl()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.GroupControl19 = New DevExpress.XtraEditors.GroupControl()
        Me.cboTTD4 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl270 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl271 = New DevExpress.XtraEditors.LabelControl()
        Me.cboTTD3 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl268 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl269 = New DevExpress.XtraEditors.LabelControl()
        Me.cboTTD2 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl266 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl267 = New DevExpress.XtraEditors.LabelControl()
        Me.cboTTD1 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl264 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl265 = New DevExpress.XtraEditors.LabelControl()
        Me.txtUserHapusTransferGudang = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl272 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl273 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl274 = New DevExpress.XtraEditors.LabelControl()
        Me.GroupControl20 = New DevExpress.XtraEditors.GroupControl()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.picWatermarkJual = New DevExpress.XtraEditors.PictureEdit()
        Me.PictureEdit8 = New DevExpress.XtraEditors.PictureEdit()
        Me.cboWatermarkJual = New DevExpress.XtraEditors.CheckEdit()
        Me.BackstageViewClientControl7 = New DevExpress.XtraBars.Ribbon.BackstageViewClientControl()
        Me.GroupControl21 = New DevExpress.XtraEditors.GroupControl()
        Me.BackstageViewTabItem6 = New DevExpress.XtraBars.Ribbon.BackstageViewTabItem()
        Me.txtFooterLogistik1 = New DevExpress.XtraEditors.MemoEdit()
        Me.LabelControl275 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl276 = New DevExpress.XtraEditors.LabelControl()
        Me.txtFooterLogistik2 = New DevExpress.XtraEditors.MemoEdit()
        Me.LabelControl277 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl278 = New DevExpress.XtraEditors.LabelControl()
        Me.GroupControl22 = New DevExpress.XtraEditors.GroupControl()
        Me.SimpleButton3 = New DevExpress.XtraEditors.SimpleButton()
        Me.PictureEdit9 = New DevExpress.XtraEditors.PictureEdit()
        Me.PictureEdit10 = New DevExpress.XtraEditors.PictureEdit()
        Me.GroupControl23 = New DevExpress.XtraEditors.GroupControl()
        Me.txtKopBawahLogistik = New DevExpress.XtraEditors.MemoEdit()
        Me.LabelControl279 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl280 = New DevExpress.XtraEditors.LabelControl()
        Me.cboTglServerdariClient = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl281 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl282 = New DevExpress.XtraEditors.LabelControl()
        Me.cboTipeInputBarangJual = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cboHPP_LR_OngkosLain2 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl283 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl284 = New DevExpress.XtraEditors.LabelControl()
        Me.cboJUAL_LR_OngkosLain2 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl285 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl286 = New DevExpress.XtraEditors.LabelControl()
        Me.cboCetakTebalFakturJual = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl287 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl288 = New DevExpress.XtraEditors.LabelControl()
        Me.cboSkemaDiscLain2 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl289 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl290 = New DevExpress.XtraEditors.LabelControl()
        Me.GroupControl24 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl291 = New DevExpress.XtraEditors.LabelControl()
        Me.cboStartup = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl292 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl293 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl294 = New DevExpress.XtraEditors.LabelControl()
        Me.cboInfoHargaMinimum = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl295 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaGD0 = New DevExpress.XtraEditors.TextEdit()
        Me.txtGD0 = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl296 = New DevExpress.XtraEditors.LabelControl()
        Me.BackstageViewClientControl8 = New DevExpress.XtraBars.Ribbon.BackstageViewClientControl()
        Me.GroupControl25 = New DevExpress.XtraEditors.GroupControl()
        Me.BackstageViewTabItem7 = New DevExpress.XtraBars.Ribbon.BackstageViewTabItem()
        Me.txtServer = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl297 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl298 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl299 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl300 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl301 = New DevExpress.XtraEditors.LabelControl()
        Me.SimpleButton4 = New DevExpress.XtraEditors.SimpleButton()
        Me.txtPassword = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl302 = New DevExpress.XtraEditors.LabelControl()
        Me.txtUserName = New DevExpress.XtraEditors.TextEdit()
        Me.txtDatabase = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl303 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl304 = New DevExpress.XtraEditors.LabelControl()
        Me.txtPort = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl305 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl306 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl307 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl308 = New DevExpress.XtraEditors.LabelControl()
        Me.GroupControl26 = New DevExpress.XtraEditors.GroupControl()
        Me.cboSINK_MAP_GD = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.LabelControl317 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl318 = New DevExpress.XtraEditors.LabelControl()
        Me.cboSINK_IMEI = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.LabelControl309 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl310 = New DevExpress.XtraEditors.LabelControl()
        Me.cboSINK_MAP_BRG = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.LabelControl311 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl312 = New DevExpress.XtraEditors.LabelControl()
        Me.cboSINK_MAP_CUST = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.LabelControl313 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl314 = New DevExpress.XtraEditors.LabelControl()
        Me.cboSINK_MAP_SUPP = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.LabelControl315 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl316 = New DevExpress.XtraEditors.LabelControl()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.cboProteksiLimitTipeBayar = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl319 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl320 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl321 = New DevExpress.XtraEditors.LabelControl()
        Me.cboInfoIMEITransaksi = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl322 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl323 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl324 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl325 = New DevExpress.XtraEditors.LabelControl()
        Me.cboHPPPenjualan = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cboHideSuppLevelSales = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl326 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl327 = New DevExpress.XtraEditors.LabelControl()
        Me.cboFillSuppPersediaanAkhir = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl328 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl329 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl330 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaGD_Pusat = New DevExpress.XtraEditors.TextEdit()
        Me.txtGD_Pusat = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl331 = New DevExpress.XtraEditors.LabelControl()
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
        InitializeComponentPart7()
        InitializeComponentPart8()
        InitializeComponentPart9()
        InitializeComponentPart10()
        InitializeComponentPart11()
        InitializeComponentPart12()
        InitializeComponentPart13()
        InitializeComponentPart14()
    End Sub

    Friend WithEvents DETab As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents XtraTabPage5 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents txtBackupPath As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl61 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaPelangganUmum As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtPelangganUmum As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl54 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtKomisiSales As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl53 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl52 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupControl7 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtPOSTeksJalan As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents GroupControl4 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtNamaGD8 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtGD8 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl41 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl40 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtLevel As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cboFormLogin As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl47 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents XtraTabPage8 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents cboTampilDiscPajakLain2 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl69 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupControl9 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl64 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl65 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboPopUpLevel1 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl66 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboPopUpLevel2 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cboPopUpLevel3 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cboTglMundur As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl63 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboProtekPrinTJUAL As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl62 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents XtraTabPage1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents txtKota As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl67 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtPrefiksKode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents GroupControl6 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents rgHPP As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents LabelControl32 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl31 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboCabang As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents GroupControl5 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl51 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl50 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboAuthorized1 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl30 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboAuthorized2 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cboAuthorized3 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl29 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtKodeCabang As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl28 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtFax As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNama As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtTelp As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtAL2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtAL1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtFakturFooter As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents XtraTabPage2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtP17 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl45 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNo17 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtP16 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl44 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNo16 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtP13 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl24 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNo13 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtP12 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtNo7 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl17 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtP7 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtNo12 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl18 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtP11 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl19 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl20 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNo8 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtNo11 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl21 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtP10 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtP8 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl22 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNo9 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtNo10 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl23 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtP9 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtP20 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNo20 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtP19 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNo19 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtP18 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl49 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNo18 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtP15 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl42 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNo15 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtP14 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl27 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNo14 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtP6 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtNo1 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtP1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtNo6 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtP5 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNo2 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtNo5 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtP4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtP2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNo3 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtNo4 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtP3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents XtraTabPage6 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents PictureEdit4 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents PictureEdit3 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents XtraTabPage3 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents PictureEdit2 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents PictureEdit1 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents XtraTabPage4 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents LabelControl26 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtReportF As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtReportH As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl25 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents XtraTabPage7 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GroupControl8 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtEmailCC As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl60 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtEmailPort As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl59 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkEmailDefault As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents txtEmailDomain As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl58 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtEmailPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl57 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtEmailPengirim As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl56 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtEmailPenerima As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl55 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cmdKeluar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSimpan As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdUbah As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents BackstageViewControl1 As DevExpress.XtraBars.Ribbon.BackstageViewControl
    Friend WithEvents BackstageViewClientControl1 As DevExpress.XtraBars.Ribbon.BackstageViewClientControl
    Friend WithEvents BackstageViewClientControl2 As DevExpress.XtraBars.Ribbon.BackstageViewClientControl
    Friend WithEvents BackstageViewClientControl3 As DevExpress.XtraBars.Ribbon.BackstageViewClientControl
    Friend WithEvents BackstageViewTabItem1 As DevExpress.XtraBars.Ribbon.BackstageViewTabItem
    Friend WithEvents BackstageViewTabItem2 As DevExpress.XtraBars.Ribbon.BackstageViewTabItem
    Friend WithEvents BackstageViewTabItem3 As DevExpress.XtraBars.Ribbon.BackstageViewTabItem
    Friend WithEvents GroupControl10 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl11 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl12 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl71 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtHitHPP As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents txtHitBiaya As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents LabelControl72 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupControl13 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents BackstageViewItemSeparator1 As DevExpress.XtraBars.Ribbon.BackstageViewItemSeparator
    Friend WithEvents GroupControl15 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl14 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl73 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl76 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboPD_portname As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents LabelControl74 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl77 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboCashDrawerPort As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents LabelControl78 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl75 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl81 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboPD_parity As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents LabelControl82 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl79 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl80 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtPD_baudrate As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl85 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboPD_stopbits As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents LabelControl86 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl83 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl84 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtPD_databits As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl90 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl89 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl88 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl87 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelControl94 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl93 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl92 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl91 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtPD_line1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtPD_line2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtFooterPOS As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents LabelControl101 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl100 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl99 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl98 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl97 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl96 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl95 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl113 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl112 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl116 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl115 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl111 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl120 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl121 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtAutolockTempo As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl122 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl117 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl118 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtAutolockHari As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl119 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboHargaBeliAkhir As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl123 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboHargaTransferGudang As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl124 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl134 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl133 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl135 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtPelangganSendiri As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl136 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaPelangganSendiri As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtFooterService As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents PanelControl4 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl137 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl138 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl143 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboAlamatTransferGudang As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl142 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl5 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl147 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl148 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtFooterGanti As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents LabelControl149 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboTampilCetakJual As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl150 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents BackstageViewClientControl5 As DevExpress.XtraBars.Ribbon.BackstageViewClientControl
    Friend WithEvents PanelControl6 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents menuRandom As DevExpress.XtraBars.Ribbon.BackstageViewTabItem
    Friend WithEvents PictureEdit5 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents LabelControl155 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboLevelHargaJual As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl156 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl157 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboLRHargaUnit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl158 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents BackstageViewClientControl6 As DevExpress.XtraBars.Ribbon.BackstageViewClientControl
    Friend WithEvents GroupControl3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl125 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl126 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl127 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl128 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaGDSelesai As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtGDSelesai As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl129 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaGDExternal As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtGDExternal As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl130 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaGDInternal As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtGDInternal As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl131 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaGDUtama As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtGDUtama As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl132 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl110 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl109 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl108 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl107 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl106 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl105 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl104 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl103 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl102 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaTipeBayar As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtNamaGD9 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtTipeBayar As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl46 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl43 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtGD9 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl48 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtLevelHBeli As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtNamaGD7 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtGD7 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtNamaGD6 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtGD6 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtNamaGD5 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtGD5 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtNamaGD4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtGD4 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtNamaGD3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtGD3 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtNamaGD2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtGD2 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtNamaGD1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtGD1 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl33 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl34 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl35 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl36 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl37 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl38 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl39 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents BackstageViewTabItem5 As DevExpress.XtraBars.Ribbon.BackstageViewTabItem
    Friend WithEvents LabelControl163 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl164 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtFooterService2 As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents LabelControl165 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboDefaultHJual As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl166 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl167 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboMLogin_GD As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl168 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl170 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboRefJualDuplikat As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl171 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl172 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboHppGridJual As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl173 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboHppRefundLR As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl174 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl175 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl176 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtPersenTotalLR As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl177 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl178 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboRubahHargaTGD As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl183 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl184 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboTampilSalesman As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl181 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl182 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl169 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl185 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboTampilKeGD As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl186 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboShowPiutangJual As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl189 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl190 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboShowHutangBeli As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl187 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl188 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl191 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboRefBeliDuplikat As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl192 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNPWP As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl193 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl194 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl195 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dtTglPKP As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LabelControl196 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtRumusRandomCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl152 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboRandomCode As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents PanelControl7 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents PanelControl8 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl9 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl154 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl197 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl199 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl198 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl200 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PictureEdit6 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents PictureEdit7 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupControl16 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cboNotaJualLogo As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl202 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl203 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboPesanBackupDB As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl204 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl205 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupControl17 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl206 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl207 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl208 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtOtorisasiUser3 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtOtorisasiUser2 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtOtorisasiUser1 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl209 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl210 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtFooterStructPOS As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents PanelControl10 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cboTampilanPrompt As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl211 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl212 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboDefaultPPn As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl213 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl214 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtPPnPenjualanRetail As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl221 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl222 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl223 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtPPnPenjualan As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl218 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl219 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl220 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtPPnPembelian As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl215 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl216 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl217 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents PanelControl11 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl159 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl160 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboOtorisasiSNJual As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl201 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtBatasLunasFaktur As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl179 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl141 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboPesanOtorisasiJual As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl140 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl180 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl139 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl144 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl146 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl145 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtBatasCetakFaktur As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl70 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtBatasFaktur As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl68 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl114 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl162 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboOtorisasiRefund2x As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl161 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboTampilRandomCode As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl153 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl151 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboOtorisasiJTempoJual As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl224 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl225 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl226 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents BackstageViewClientControl4 As DevExpress.XtraBars.Ribbon.BackstageViewClientControl
    Friend WithEvents BackstageViewTabItem4 As DevExpress.XtraBars.Ribbon.BackstageViewTabItem
    Friend WithEvents GroupControl18 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl227 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtJF1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl228 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl229 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtJF2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl230 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl233 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtJF4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl234 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl231 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtJF3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl232 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl235 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtJF8 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl236 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl237 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtJF7 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl238 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl239 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtJF6 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl240 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl241 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtJF5 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl242 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl243 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl244 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl245 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboRefTerimaServiceDuplikat As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl246 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl247 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboRefGantiServiceDuplikat As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl248 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl249 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboKirimReturServiceSupp As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl250 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboCaraBukaOtorisasi As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl251 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl252 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboOtorisasiHapusSN As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl253 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl254 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl255 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl256 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboSerahTerimaGudang As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl257 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl258 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboHPPLabaRugi As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl259 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboFormSNJual As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl260 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl261 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboTombolLayar As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl262 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl263 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl12 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents GroupControl19 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents cboTTD4 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl270 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl271 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboTTD3 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl268 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl269 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboTTD2 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl266 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl267 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboTTD1 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl264 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl265 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtUserHapusTransferGudang As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl272 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl273 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl274 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupControl20 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents picWatermarkJual As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents PictureEdit8 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents cboWatermarkJual As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents BackstageViewClientControl7 As DevExpress.XtraBars.Ribbon.BackstageViewClientControl
    Friend WithEvents GroupControl21 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents BackstageViewTabItem6 As DevExpress.XtraBars.Ribbon.BackstageViewTabItem
    Friend WithEvents txtFooterLogistik1 As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents LabelControl275 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl276 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtFooterLogistik2 As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents LabelControl277 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl278 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupControl22 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents SimpleButton3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PictureEdit9 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents PictureEdit10 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents GroupControl23 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtKopBawahLogistik As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents LabelControl279 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl280 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboTglServerdariClient As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl281 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl282 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboTipeInputBarangJual As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cboHPP_LR_OngkosLain2 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl283 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl284 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboJUAL_LR_OngkosLain2 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl285 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl286 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboCetakTebalFakturJual As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl287 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl288 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboSkemaDiscLain2 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl289 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl290 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupControl24 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl291 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboStartup As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl292 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl293 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl294 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboInfoHargaMinimum As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl295 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaGD0 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtGD0 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl296 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents BackstageViewClientControl8 As DevExpress.XtraBars.Ribbon.BackstageViewClientControl
    Friend WithEvents GroupControl25 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents BackstageViewTabItem7 As DevExpress.XtraBars.Ribbon.BackstageViewTabItem
    Friend WithEvents txtServer As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl297 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl298 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl299 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl300 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl301 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SimpleButton4 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl302 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtUserName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtDatabase As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl303 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl304 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtPort As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl305 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl306 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl307 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl308 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupControl26 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents cboSINK_MAP_GD As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents LabelControl317 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl318 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboSINK_IMEI As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents LabelControl309 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl310 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboSINK_MAP_BRG As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents LabelControl311 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl312 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboSINK_MAP_CUST As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents LabelControl313 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl314 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboSINK_MAP_SUPP As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents LabelControl315 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl316 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents cboProteksiLimitTipeBayar As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl319 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl320 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl321 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboInfoIMEITransaksi As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl322 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl323 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl324 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl325 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboHPPPenjualan As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cboHideSuppLevelSales As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl326 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl327 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboFillSuppPersediaanAkhir As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl328 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl329 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl330 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaGD_Pusat As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtGD_Pusat As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl331 As DevExpress.XtraEditors.LabelControl
End Class
