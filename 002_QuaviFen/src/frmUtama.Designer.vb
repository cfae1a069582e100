Partial Class frmUtama
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.RibbonControl = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.M1 = New DevExpress.XtraBars.BarButtonItem()
        Me.M2 = New DevExpress.XtraBars.BarButtonItem()
        Me.M3 = New DevExpress.XtraBars.BarButtonItem()
        Me.M4 = New DevExpress.XtraBars.BarButtonItem()
        Me.M5 = New DevExpress.XtraBars.BarButtonItem()
        Me.M13 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem233 = New DevExpress.XtraBars.BarButtonItem()
        Me.T2 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem197 = New DevExpress.XtraBars.BarButtonItem()
        Me.T20 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem231 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem227 = New DevExpress.XtraBars.BarButtonItem()
        Me.T9 = New DevExpress.XtraBars.BarButtonItem()
        Me.T10 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem130 = New DevExpress.XtraBars.BarButtonItem()
        Me.L5A = New DevExpress.XtraBars.BarButtonItem()
        Me.L5B = New DevExpress.XtraBars.BarButtonItem()
        Me.L5 = New DevExpress.XtraBars.BarSubItem()
        Me.L6 = New DevExpress.XtraBars.BarButtonItem()
        Me.L1 = New DevExpress.XtraBars.BarButtonItem()
        Me.L2 = New DevExpress.XtraBars.BarButtonItem()
        Me.L3 = New DevExpress.XtraBars.BarButtonItem()
        Me.L4 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem131 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem230 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem144 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem145 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem251 = New DevExpress.XtraBars.BarButtonItem()
        Me.L9 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem232 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem228 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem229 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem1 = New DevExpress.XtraBars.BarSubItem()
        Me.BarButtonItem40 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem39 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem8 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem250 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem22 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem23 = New DevExpress.XtraBars.BarButtonItem()
        Me.L7 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem157 = New DevExpress.XtraBars.BarButtonItem()
        Me.M6 = New DevExpress.XtraBars.BarButtonItem()
        Me.M7 = New DevExpress.XtraBars.BarButtonItem()
        Me.T3 = New DevExpress.XtraBars.BarButtonItem()
        Me.T4 = New DevExpress.XtraBars.BarButtonItem()
        Me.T18 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem9 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem70 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem10 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem71 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem225 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem249 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem11 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem14 = New DevExpress.XtraBars.BarSubItem()
        Me.BarButtonItem103 = New DevExpress.XtraBars.BarButtonItem()
        Me.M8 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem82 = New DevExpress.XtraBars.BarButtonItem()
        Me.M9 = New DevExpress.XtraBars.BarButtonItem()
        Me.M10 = New DevExpress.XtraBars.BarButtonItem()
        Me.M14 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem244 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem238 = New DevExpress.XtraBars.BarButtonItem()
        Me.T5 = New DevExpress.XtraBars.BarButtonItem()
        Me.T25 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem80 = New DevExpress.XtraBars.BarButtonItem()
        Me.T6 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem146 = New DevExpress.XtraBars.BarButtonItem()
        Me.T19 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem148 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem141 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem143 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem32 = New DevExpress.XtraBars.BarSubItem()
        Me.BarButtonItem137 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem138 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem29 = New DevExpress.XtraBars.BarSubItem()
        Me.TF6 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem12 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem73 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem13 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem74 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem237 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem14 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem147 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem15 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem16 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem252 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem79 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem236 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem15 = New DevExpress.XtraBars.BarSubItem()
        Me.L20 = New DevExpress.XtraBars.BarButtonItem()
        Me.L21 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem2 = New DevExpress.XtraBars.BarSubItem()
        Me.L8 = New DevExpress.XtraBars.BarButtonItem()
        Me.L11 = New DevExpress.XtraBars.BarButtonItem()
        Me.L10 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem3 = New DevExpress.XtraBars.BarSubItem()
        Me.L22 = New DevExpress.XtraBars.BarButtonItem()
        Me.L23 = New DevExpress.XtraBars.BarButtonItem()
        Me.L19 = New DevExpress.XtraBars.BarButtonItem()
        Me.T7 = New DevExpress.XtraBars.BarButtonItem()
        Me.T8 = New DevExpress.XtraBars.BarButtonItem()
        Me.T21 = New DevExpress.XtraBars.BarButtonItem()
        Me.T22 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem159 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem160 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem155 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem163 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem161 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem162 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem156 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem164 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem18 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem19 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem20 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem21 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem16 = New DevExpress.XtraBars.BarSubItem()
        Me.BarButtonItem83 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem84 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem85 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem30 = New DevExpress.XtraBars.BarSubItem()
        Me.BarButtonItem86 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem87 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem88 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem31 = New DevExpress.XtraBars.BarSubItem()
        Me.BarButtonItem167 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem168 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem169 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem185 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem165 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem171 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem202 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem179 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem172 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem33 = New DevExpress.XtraBars.BarSubItem()
        Me.BarButtonItem173 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem174 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem175 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem186 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem166 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem177 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem201 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem180 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem178 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem34 = New DevExpress.XtraBars.BarSubItem()
        Me.M15 = New DevExpress.XtraBars.BarButtonItem()
        Me.TS1 = New DevExpress.XtraBars.BarButtonItem()
        Me.TS2 = New DevExpress.XtraBars.BarButtonItem()
        Me.TS3 = New DevExpress.XtraBars.BarButtonItem()
        Me.TS6 = New DevExpress.XtraBars.BarButtonItem()
        Me.TS7 = New DevExpress.XtraBars.BarButtonItem()
        Me.TS8 = New DevExpress.XtraBars.BarButtonItem()
        Me.TS5 = New DevExpress.XtraBars.BarButtonItem()
        Me.TS4 = New DevExpress.XtraBars.BarButtonItem()
        Me.TS4B = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem112 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem115 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem113 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem114 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem116 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem117 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem152 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem153 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem154 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem151 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem149 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem150 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem21 = New DevExpress.XtraBars.BarSubItem()
        Me.L24 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem135 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem136 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem133 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem246 = New DevExpress.XtraBars.BarButtonItem()
        Me.M11 = New DevExpress.XtraBars.BarButtonItem()
        Me.T12 = New DevExpress.XtraBars.BarButtonItem()
        Me.T13 = New DevExpress.XtraBars.BarButtonItem()
        Me.T15 = New DevExpress.XtraBars.BarButtonItem()
        Me.T16 = New DevExpress.XtraBars.BarButtonItem()
        Me.T23 = New DevExpress.XtraBars.BarButtonItem()
        Me.T24 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem245 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem106 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem107 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem108 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem109 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem93 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem94 = New DevExpress.XtraBars.BarButtonItem()
        Me.L13 = New DevExpress.XtraBars.BarSubItem()
        Me.BarButtonItem24 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem69 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem25 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem26 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem27 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem30 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem31 = New DevExpress.XtraBars.BarButtonItem()
        Me.L14 = New DevExpress.XtraBars.BarSubItem()
        Me.BarButtonItem32 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem72 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem224 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem33 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem34 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem35 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem36 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem37 = New DevExpress.XtraBars.BarButtonItem()
        Me.L15 = New DevExpress.XtraBars.BarSubItem()
        Me.L16A = New DevExpress.XtraBars.BarButtonItem()
        Me.L16B = New DevExpress.XtraBars.BarButtonItem()
        Me.L17A = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem18 = New DevExpress.XtraBars.BarSubItem()
        Me.BarButtonItem110 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem111 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem124 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem17 = New DevExpress.XtraBars.BarSubItem()
        Me.L12 = New DevExpress.XtraBars.BarButtonItem()
        Me.T1 = New DevExpress.XtraBars.BarButtonItem()
        Me.T11 = New DevExpress.XtraBars.BarButtonItem()
        Me.T14 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem139 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem140 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem219 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem220 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem13 = New DevExpress.XtraBars.BarSubItem()
        Me.T26 = New DevExpress.XtraBars.BarButtonItem()
        Me.L18A = New DevExpress.XtraBars.BarButtonItem()
        Me.L18B = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem142 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem222 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem200 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem187 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem210 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem188 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem189 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem209 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem191 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem192 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem193 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem194 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem212 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem213 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem223 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem207 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem208 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem195 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem196 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem211 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem215 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem214 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem216 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem217 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem204 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem205 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem206 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem203 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem26 = New DevExpress.XtraBars.BarSubItem()
        Me.BarButtonItem78 = New DevExpress.XtraBars.BarButtonItem()
        Me.UUser = New DevExpress.XtraBars.BarButtonItem()
        Me.ULevel = New DevExpress.XtraBars.BarButtonItem()
        Me.UDesignReport = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem41 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem6 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem67 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem68 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem125 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem126 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarEditItem2 = New DevExpress.XtraBars.BarEditItem()
        Me.BarButtonItem7 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem38 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem218 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem226 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem240 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem77 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem102 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem104 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem221 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem75 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem248 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem235 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem22 = New DevExpress.XtraBars.BarSubItem()
        Me.BarButtonItem184 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem181 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem199 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem23 = New DevExpress.XtraBars.BarSubItem()
        Me.BarButtonItem100 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem132 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem234 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem24 = New DevExpress.XtraBars.BarSubItem()
        Me.BarButtonItem134 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem176 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem247 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem25 = New DevExpress.XtraBars.BarSubItem()
        Me.BarButtonItem101 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem127 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem128 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem129 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem105 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem198 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem170 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem158 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem76 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem2 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem28 = New DevExpress.XtraBars.BarButtonItem()
        Me.lblUser = New DevExpress.XtraBars.BarStaticItem()
        Me.lblServer = New DevExpress.XtraBars.BarStaticItem()
        Me.lblCompany = New DevExpress.XtraBars.BarStaticItem()
        Me.lblTanggal = New DevExpress.XtraBars.BarStaticItem()
        Me.L17B = New DevExpress.XtraBars.BarButtonItem()
        Me.RepositoryItemComboBox1 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.MENU1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.MENU2 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.MENU3 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.MENU4 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.MENU_SERVICE = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.MENU5 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.MENU6 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.MENU_GL = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.MENU7 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.MenuHelp = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.groupPersediaan = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.groupTPersediaan = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.groupTRefund = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.groupTStockOpname = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup8 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.groupPembelian = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.groupTPembelian = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup9 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.groupPenjualan = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.groupTPenjualan = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.gpTagihan = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup10 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.groupTRetur = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup15 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup18 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup13 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.groupService = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup11 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup16 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.groupFinance = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.groupTHutang = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.groupTPiutang = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.groupKasBank = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup12 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup14 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup7 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.groupAwal = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.groupGenerate = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup17 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup19 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup20 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup22 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup23 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup21 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup3 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup4 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup5 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup6 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.grAdmin = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RadialMenu1 = New DevExpress.XtraBars.Ribbon.RadialMenu(Me.components)
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ToolbarImageList2 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ImageEditForm = New DevExpress.Utils.ImageCollection(Me.components)
        Me.XtraTabbedMdiManager1 = New DevExpress.XtraTabbedMdi.XtraTabbedMdiManager(Me.components)
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.panelContainer1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel2 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.DockPanel2_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.gcThemes = New DevExpress.XtraBars.Ribbon.GalleryControl()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.GroupControl4 = New DevExpress.XtraEditors.GroupControl()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.GroupControl5 = New DevExpress.XtraEditors.GroupControl()
        Me.panelMenus = New DevExpress.XtraEditors.PanelControl()
        Me.panelAdministrator = New DevExpress.XtraEditors.PanelControl()
        Me.picMain = New DevExpress.XtraEditors.PictureEdit()
        Me.picDummy = New DevExpress.XtraEditors.PictureEdit()
        Me.picDummy2 = New DevExpress.XtraEditors.PictureEdit()
        Me.picSetting = New DevExpress.XtraEditors.PictureEdit()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton3 = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdApplyPassword = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton5 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton4 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton6 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton8 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton7 = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl20 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl22 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl24 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl26 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl28 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl30 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl32 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl34 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl36 = New DevExpress.XtraEditors.LabelControl()
        Me.cboSizeMode = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.cboMenuServiceLama = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.cboAD1 = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.cboAD2 = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.cboAD3 = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.cboAD4 = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.cboAD5 = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.cboAD6 = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.cboAD7 = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.cboAD8 = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.cboAD9 = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.cboAD10 = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.cboAD11 = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.cboAD12 = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.cboAD13 = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.cboAD14 = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.chkHideMenu = New DevExpress.XtraEditors.CheckEdit()
        Me.txtPassLama = New System.Windows.Forms.TextBox()
        Me.txtPassBaru = New System.Windows.Forms.TextBox()
        Me.txtKonfirmPass = New System.Windows.Forms.TextBox()
        Me.RadioGroup1 = New DevExpress.XtraEditors.RadioGroup()
        Me.HyperLinkEdit1 = New DevExpress.XtraEditors.HyperLinkEdit()
        Me.TextEdit1 = New DevExpress.XtraEditors.TextEdit()
        Me.txtNamaGD = New DevExpress.XtraEditors.TextEdit()
        Me.txtGD = New DevExpress.XtraEditors.ButtonEdit()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panelMenus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panelAdministrator, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMain.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDummy.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDummy2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSetting.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboSizeMode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboMenuServiceLama.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboAD1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboAD2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboAD3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboAD4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboAD5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboAD6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboAD7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboAD8.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboAD9.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboAD10.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboAD11.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboAD12.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboAD13.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboAD14.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkHideMenu.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadioGroup1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HyperLinkEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaGD.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGD.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ToolbarImageList2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageEditForm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.M1, Me.M2, Me.M3, Me.M4, Me.M5, Me.M13, Me.BarButtonItem233, Me.T2, Me.BarButtonItem197, Me.T20, Me.BarButtonItem231, Me.BarButtonItem227, Me.T9, Me.T10, Me.BarButtonItem130, Me.L5A, Me.L5B, Me.L5, Me.L6, Me.L1, Me.L2, Me.L3, Me.L4, Me.BarButtonItem131, Me.BarButtonItem230, Me.BarButtonItem144, Me.BarButtonItem145, Me.BarButtonItem251, Me.L9, Me.BarButtonItem232, Me.BarButtonItem228, Me.BarButtonItem229, Me.BarSubItem1, Me.BarButtonItem40, Me.BarButtonItem39, Me.BarButtonItem8, Me.BarButtonItem250, Me.BarButtonItem22, Me.BarButtonItem23, Me.L7, Me.BarButtonItem157, Me.M6, Me.M7, Me.T3, Me.T4, Me.T18, Me.BarButtonItem9, Me.BarButtonItem70, Me.BarButtonItem10, Me.BarButtonItem71, Me.BarButtonItem225, Me.BarButtonItem249, Me.BarButtonItem11, Me.BarSubItem14, Me.BarButtonItem103, Me.M8, Me.BarButtonItem82, Me.M9, Me.M10, Me.M14, Me.BarButtonItem244, Me.BarButtonItem238, Me.T5, Me.T25, Me.BarButtonItem80, Me.T6, Me.BarButtonItem146, Me.T19, Me.BarButtonItem148, Me.BarButtonItem141, Me.BarButtonItem143, Me.BarSubItem32, Me.BarButtonItem137, Me.BarButtonItem138, Me.BarSubItem29, Me.TF6, Me.BarButtonItem12, Me.BarButtonItem73, Me.BarButtonItem13, Me.BarButtonItem74, Me.BarButtonItem237, Me.BarButtonItem14, Me.BarButtonItem147, Me.BarButtonItem15, Me.BarButtonItem16, Me.BarButtonItem252, Me.BarButtonItem79, Me.BarButtonItem236, Me.BarSubItem15, Me.L20, Me.L21, Me.BarSubItem2, Me.L8, Me.L11, Me.L10, Me.BarSubItem3, Me.L22, Me.L23, Me.L19, Me.T7, Me.T8, Me.T21, Me.T22, Me.BarButtonItem159, Me.BarButtonItem160, Me.BarButtonItem155, Me.BarButtonItem163, Me.BarButtonItem161, Me.BarButtonItem162, Me.BarButtonItem156, Me.BarButtonItem164, Me.BarButtonItem18, Me.BarButtonItem19, Me.BarButtonItem20, Me.BarButtonItem21, Me.BarSubItem16, Me.BarButtonItem83, Me.BarButtonItem84, Me.BarButtonItem85, Me.BarSubItem30, Me.BarButtonItem86, Me.BarButtonItem87, Me.BarButtonItem88, Me.BarSubItem31, Me.BarButtonItem167, Me.BarButtonItem168, Me.BarButtonItem169, Me.BarButtonItem185, Me.BarButtonItem165, Me.BarButtonItem171, Me.BarButtonItem202, Me.BarButtonItem179, Me.BarButtonItem172, Me.BarSubItem33, Me.BarButtonItem173, Me.BarButtonItem174, Me.BarButtonItem175, Me.BarButtonItem186, Me.BarButtonItem166, Me.BarButtonItem177, Me.BarButtonItem201, Me.BarButtonItem180, Me.BarButtonItem178, Me.BarSubItem34, Me.M15, Me.TS1, Me.TS2, Me.TS3, Me.TS6, Me.TS7, Me.TS8, Me.TS5, Me.TS4, Me.TS4B, Me.BarButtonItem112, Me.BarButtonItem115, Me.BarButtonItem113, Me.BarButtonItem114, Me.BarButtonItem116, Me.BarButtonItem117, Me.BarButtonItem152, Me.BarButtonItem153, Me.BarButtonItem154, Me.BarButtonItem151, Me.BarButtonItem149, Me.BarButtonItem150, Me.BarSubItem21, Me.L24, Me.BarButtonItem135, Me.BarButtonItem136, Me.BarButtonItem133, Me.BarButtonItem246, Me.M11, Me.T12, Me.T13, Me.T15, Me.T16, Me.T23, Me.T24, Me.BarButtonItem245, Me.BarButtonItem106, Me.BarButtonItem107, Me.BarButtonItem108, Me.BarButtonItem109, Me.BarButtonItem93, Me.BarButtonItem94, Me.L13, Me.BarButtonItem24, Me.BarButtonItem69, Me.BarButtonItem25, Me.BarButtonItem26, Me.BarButtonItem27, Me.BarButtonItem30, Me.BarButtonItem31, Me.L14, Me.BarButtonItem32, Me.BarButtonItem72, Me.BarButtonItem224, Me.BarButtonItem33, Me.BarButtonItem34, Me.BarButtonItem35, Me.BarButtonItem36, Me.BarButtonItem37, Me.L15, Me.L16A, Me.L16B, Me.L17A, Me.BarSubItem18, Me.BarButtonItem110, Me.BarButtonItem111, Me.BarButtonItem124, Me.BarSubItem17, Me.L12, Me.T1, Me.T11, Me.T14, Me.BarButtonItem139, Me.BarButtonItem140, Me.BarButtonItem219, Me.BarButtonItem220, Me.BarSubItem13, Me.T26, Me.L18A, Me.L18B, Me.BarButtonItem142, Me.BarButtonItem222, Me.BarButtonItem200, Me.BarButtonItem187, Me.BarButtonItem210, Me.BarButtonItem188, Me.BarButtonItem189, Me.BarButtonItem209, Me.BarButtonItem191, Me.BarButtonItem192, Me.BarButtonItem193, Me.BarButtonItem194, Me.BarButtonItem212, Me.BarButtonItem213, Me.BarButtonItem223, Me.BarButtonItem207, Me.BarButtonItem208, Me.BarButtonItem195, Me.BarButtonItem196, Me.BarButtonItem211, Me.BarButtonItem215, Me.BarButtonItem214, Me.BarButtonItem216, Me.BarButtonItem217, Me.BarButtonItem204, Me.BarButtonItem205, Me.BarButtonItem206, Me.BarButtonItem203, Me.BarSubItem26, Me.BarButtonItem78, Me.UUser, Me.ULevel, Me.UDesignReport, Me.BarButtonItem41, Me.BarButtonItem6, Me.BarButtonItem67, Me.BarButtonItem68, Me.BarButtonItem125, Me.BarButtonItem126, Me.BarEditItem2, Me.BarButtonItem7, Me.BarButtonItem38, Me.BarButtonItem218, Me.BarButtonItem226, Me.BarButtonItem240, Me.BarButtonItem77, Me.BarButtonItem102, Me.BarButtonItem104, Me.BarButtonItem221, Me.BarButtonItem75, Me.BarButtonItem248, Me.BarButtonItem235, Me.BarSubItem22, Me.BarButtonItem184, Me.BarButtonItem181, Me.BarButtonItem199, Me.BarSubItem23, Me.BarButtonItem100, Me.BarButtonItem132, Me.BarButtonItem234, Me.BarSubItem24, Me.BarButtonItem134, Me.BarButtonItem176, Me.BarButtonItem247, Me.BarSubItem25, Me.BarButtonItem101, Me.BarButtonItem127, Me.BarButtonItem128, Me.BarButtonItem129, Me.BarButtonItem105, Me.BarButtonItem198, Me.BarButtonItem170, Me.BarButtonItem158, Me.BarButtonItem76, Me.BarButtonItem2, Me.BarButtonItem28, Me.lblUser, Me.lblServer, Me.lblCompany, Me.lblTanggal, Me.L17B})
        Me.RibbonControl.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl.MaxItemId = 306
        Me.RibbonControl.Name = "RibbonControl"
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.MENU1, Me.MENU2, Me.MENU3, Me.MENU4, Me.MENU_SERVICE, Me.MENU5, Me.MENU6, Me.MENU_GL, Me.MENU7, Me.MenuHelp})
        Me.RibbonControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemComboBox1})
        Me.RibbonControl.Size = New System.Drawing.Size(1024, 24)
        Me.RibbonControl.StatusBar = Me.RibbonStatusBar
        '
        'M1
        '
        Me.M1.Caption = "Gudang"
        Me.M1.Id = 1
        Me.M1.Name = "M1"
        '
        'M2
        '
        Me.M2.Caption = "Satuan"
        Me.M2.Id = 2
        Me.M2.Name = "M2"
        '
        'M3
        '
        Me.M3.Caption = "Kel. Barang"
        Me.M3.Id = 3
        Me.M3.Name = "M3"
        '
        'M4
        '
        Me.M4.Caption = "Barang"
        Me.M4.Id = 4
        Me.M4.Name = "M4"
        '
        'M5
        '
        Me.M5.Caption = "Kel. Harga"
        Me.M5.Id = 5
        Me.M5.Name = "M5"
        '
        'M13
        '
        Me.M13.Caption = "Cetak Barcode"
        Me.M13.Id = 6
        Me.M13.Name = "M13"
        '
        'BarButtonItem233
        '
        Me.BarButtonItem233.Caption = "Master Barcode"
        Me.BarButtonItem233.Id = 7
        Me.BarButtonItem233.Name = "BarButtonItem233"
        '
        'T2
        '
        Me.T2.Caption = "Transfer Gudang"
        Me.T2.Id = 8
        Me.T2.Name = "T2"
        '
        'BarButtonItem197
        '
        Me.BarButtonItem197.Caption = "Terima Transfer Gudang"
        Me.BarButtonItem197.Id = 9
        Me.BarButtonItem197.Name = "BarButtonItem197"
        '
        'T20
        '
        Me.T20.Caption = "Adjustment Stock"
        Me.T20.Id = 10
        Me.T20.Name = "T20"
        '
        'BarButtonItem231
        '
        Me.BarButtonItem231.Caption = "Proses Bundle"
        Me.BarButtonItem231.Id = 11
        Me.BarButtonItem231.Name = "BarButtonItem231"
        '
        'BarButtonItem227
        '
        Me.BarButtonItem227.Caption = "Transaksi Logistik"
        Me.BarButtonItem227.Id = 12
        Me.BarButtonItem227.Name = "BarButtonItem227"
        '
        'T9
        '
        Me.T9.Caption = "Refund Pembelian"
        Me.T9.Id = 13
        Me.T9.Name = "T9"
        '
        'T10
        '
        Me.T10.Caption = "Refund Penjualan"
        Me.T10.Id = 14
        Me.T10.Name = "T10"
        '
        'BarButtonItem130
        '
        Me.BarButtonItem130.Caption = "Stock Opname"
        Me.BarButtonItem130.Id = 15
        Me.BarButtonItem130.Name = "BarButtonItem130"
        '
        'L5A
        '
        Me.L5A.Caption = "Persediaan Akhir"
        Me.L5A.Id = 16
        Me.L5A.Name = "L5A"
        '
        'L5B
        '
        Me.L5B.Caption = "Persediaan Akhir Tanpa Harga"
        Me.L5B.Id = 17
        Me.L5B.Name = "L5B"
        '
        'L5
        '
        Me.L5.Caption = "Persediaan Akhir"
        Me.L5.Id = 18
        Me.L5.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.L5A), New DevExpress.XtraBars.LinkPersistInfo(Me.L5B)})
        Me.L5.Name = "L5"
        '
        'L6
        '
        Me.L6.Caption = "Mutasi Persediaan"
        Me.L6.Id = 19
        Me.L6.Name = "L6"
        '
        'L1
        '
        Me.L1.Caption = "Status SN"
        Me.L1.Id = 20
        Me.L1.Name = "L1"
        '
        'L2
        '
        Me.L2.Caption = "Historis SN"
        Me.L2.Id = 21
        Me.L2.Name = "L2"
        '
        'L3
        '
        Me.L3.Caption = "Kartu Stock"
        Me.L3.Id = 22
        Me.L3.Name = "L3"
        '
        'L4
        '
        Me.L4.Caption = "Historis Barang"
        Me.L4.Id = 23
        Me.L4.Name = "L4"
        '
        'BarButtonItem131
        '
        Me.BarButtonItem131.Caption = "Laporan Historis ALL SN"
        Me.BarButtonItem131.Id = 24
        Me.BarButtonItem131.Name = "BarButtonItem131"
        '
        'BarButtonItem230
        '
        Me.BarButtonItem230.Caption = "Daftar IMEI [Grid]"
        Me.BarButtonItem230.Id = 25
        Me.BarButtonItem230.Name = "BarButtonItem230"
        '
        'BarButtonItem144
        '
        Me.BarButtonItem144.Caption = "Laporan Minimal Stock"
        Me.BarButtonItem144.Id = 26
        Me.BarButtonItem144.Name = "BarButtonItem144"
        '
        'BarButtonItem145
        '
        Me.BarButtonItem145.Caption = "Laporan Format Persediaan"
        Me.BarButtonItem145.Id = 27
        Me.BarButtonItem145.Name = "BarButtonItem145"
        '
        'BarButtonItem251
        '
        Me.BarButtonItem251.Caption = "Persediaan Gudang"
        Me.BarButtonItem251.Id = 28
        Me.BarButtonItem251.Name = "BarButtonItem251"
        '
        'L9
        '
        Me.L9.Caption = "Laporan Barang Tidak Bergerak"
        Me.L9.Id = 29
        Me.L9.Name = "L9"
        '
        'BarButtonItem232
        '
        Me.BarButtonItem232.Caption = "Laporan Stock Bundle"
        Me.BarButtonItem232.Id = 30
        Me.BarButtonItem232.Name = "BarButtonItem232"
        '
        'BarButtonItem228
        '
        Me.BarButtonItem228.Caption = "Laporan Logistik"
        Me.BarButtonItem228.Id = 31
        Me.BarButtonItem228.Name = "BarButtonItem228"
        '
        'BarButtonItem229
        '
        Me.BarButtonItem229.Caption = "Laporan Rekap Logistik"
        Me.BarButtonItem229.Id = 32
        Me.BarButtonItem229.Name = "BarButtonItem229"
        '
        'BarSubItem1
        '
        Me.BarSubItem1.Caption = "Lap. Persediaan"
        Me.BarSubItem1.Id = 33
        Me.BarSubItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.L5), New DevExpress.XtraBars.LinkPersistInfo(Me.L6), New DevExpress.XtraBars.LinkPersistInfo(Me.L1), New DevExpress.XtraBars.LinkPersistInfo(Me.L2), New DevExpress.XtraBars.LinkPersistInfo(Me.L3), New DevExpress.XtraBars.LinkPersistInfo(Me.L4), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem131), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem230), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem144), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem145), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem251), New DevExpress.XtraBars.LinkPersistInfo(Me.L9), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem232), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem228), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem229)})
        Me.BarSubItem1.Name = "BarSubItem1"
        '
        'BarButtonItem40
        '
        Me.BarButtonItem40.Caption = "Laporan Historis SN"
        Me.BarButtonItem40.Id = 34
        Me.BarButtonItem40.Name = "BarButtonItem40"
        '
        'BarButtonItem39
        '
        Me.BarButtonItem39.Caption = "Prompt Barang"
        Me.BarButtonItem39.Id = 35
        Me.BarButtonItem39.Name = "BarButtonItem39"
        '
        'BarButtonItem8
        '
        Me.BarButtonItem8.Caption = "Lap. Transfer Gudang"
        Me.BarButtonItem8.Id = 36
        Me.BarButtonItem8.Name = "BarButtonItem8"
        '
        'BarButtonItem250
        '
        Me.BarButtonItem250.Caption = "Laporan Mark UP Transfer Gudang"
        Me.BarButtonItem250.Id = 37
        Me.BarButtonItem250.Name = "BarButtonItem250"
        '
        'BarButtonItem22
        '
        Me.BarButtonItem22.Caption = "Lap. Refund Pembelian"
        Me.BarButtonItem22.Id = 38
        Me.BarButtonItem22.Name = "BarButtonItem22"
        '
        'BarButtonItem23
        '
        Me.BarButtonItem23.Caption = "Lap. Refund Penjualan"
        Me.BarButtonItem23.Id = 39
        Me.BarButtonItem23.Name = "BarButtonItem23"
        '
        'L7
        '
        Me.L7.Caption = "Proses Update Harga Master Barang"
        Me.L7.Id = 40
        Me.L7.Name = "L7"
        '
        'BarButtonItem157
        '
        Me.BarButtonItem157.Caption = "Proses Update Barcode Master Barang"
        Me.BarButtonItem157.Id = 41
        Me.BarButtonItem157.Name = "BarButtonItem157"
        '
        'M6
        '
        Me.M6.Caption = "Master Lokasi"
        Me.M6.Id = 42
        Me.M6.Name = "M6"
        '
        'M7
        '
        Me.M7.Caption = "Master Supplier"
        Me.M7.Id = 43
        Me.M7.Name = "M7"
        '
        'T3
        '
        Me.T3.Caption = "Pembelian"
        Me.T3.Id = 44
        Me.T3.Name = "T3"
        '
        'T4
        '
        Me.T4.Caption = "Tukar IMEI Pembelian"
        Me.T4.Id = 45
        Me.T4.Name = "T4"
        '
        'T18
        '
        Me.T18.Caption = "Pengajuan Refund Pembelian"
        Me.T18.Id = 46
        Me.T18.Name = "T18"
        '
        'BarButtonItem9
        '
        Me.BarButtonItem9.Caption = "Laporan Pembelian"
        Me.BarButtonItem9.Id = 47
        Me.BarButtonItem9.Name = "BarButtonItem9"
        '
        'BarButtonItem70
        '
        Me.BarButtonItem70.Caption = "Laporan Pembelian Detil"
        Me.BarButtonItem70.Id = 48
        Me.BarButtonItem70.Name = "BarButtonItem70"
        '
        'BarButtonItem10
        '
        Me.BarButtonItem10.Caption = "Laporan Rekap Pembelian"
        Me.BarButtonItem10.Id = 49
        Me.BarButtonItem10.Name = "BarButtonItem10"
        '
        'BarButtonItem71
        '
        Me.BarButtonItem71.Caption = "Daftar Imei Pembelian"
        Me.BarButtonItem71.Id = 50
        Me.BarButtonItem71.Name = "BarButtonItem71"
        '
        'BarButtonItem225
        '
        Me.BarButtonItem225.Caption = "Daftar Imei Pembelian - Grid"
        Me.BarButtonItem225.Id = 51
        Me.BarButtonItem225.Name = "BarButtonItem225"
        '
        'BarButtonItem249
        '
        Me.BarButtonItem249.Caption = "Daftar Imei Pembelian Yang Terjual"
        Me.BarButtonItem249.Id = 52
        Me.BarButtonItem249.Name = "BarButtonItem249"
        '
        'BarButtonItem11
        '
        Me.BarButtonItem11.Caption = "Laporan Tukar Imei Pembelian"
        Me.BarButtonItem11.Id = 53
        Me.BarButtonItem11.Name = "BarButtonItem11"
        '
        'BarSubItem14
        '
        Me.BarSubItem14.Caption = "Lap. Pembelian"
        Me.BarSubItem14.Id = 54
        Me.BarSubItem14.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem9), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem70), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem10), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem71), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem225), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem249), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem11)})
        Me.BarSubItem14.Name = "BarSubItem14"
        '
        'BarButtonItem103
        '
        Me.BarButtonItem103.Caption = "Proses Update Master Supplier"
        Me.BarButtonItem103.Id = 55
        Me.BarButtonItem103.Name = "BarButtonItem103"
        '
        'M8
        '
        Me.M8.Caption = "Master Salesman"
        Me.M8.Id = 56
        Me.M8.Name = "M8"
        '
        'BarButtonItem82
        '
        Me.BarButtonItem82.Caption = "Master Karyawan"
        Me.BarButtonItem82.Id = 57
        Me.BarButtonItem82.Name = "BarButtonItem82"
        '
        'M9
        '
        Me.M9.Caption = "Master Wilayah"
        Me.M9.Id = 58
        Me.M9.Name = "M9"
        '
        'M10
        '
        Me.M10.Caption = "Master Pelanggan"
        Me.M10.Id = 59
        Me.M10.Name = "M10"
        '
        'M14
        '
        Me.M14.Caption = "Blacklist Pelanggan"
        Me.M14.Id = 60
        Me.M14.Name = "M14"
        '
        'BarButtonItem244
        '
        Me.BarButtonItem244.Caption = "Pelanggan Per User"
        Me.BarButtonItem244.Id = 61
        Me.BarButtonItem244.Name = "BarButtonItem244"
        '
        'BarButtonItem238
        '
        Me.BarButtonItem238.Caption = "Master Jasa Pengiriman"
        Me.BarButtonItem238.Id = 62
        Me.BarButtonItem238.Name = "BarButtonItem238"
        '
        'T5
        '
        Me.T5.Caption = "Penjualan"
        Me.T5.Id = 63
        Me.T5.Name = "T5"
        '
        'T25
        '
        Me.T25.Caption = "POS"
        Me.T25.Id = 64
        Me.T25.Name = "T25"
        '
        'BarButtonItem80
        '
        Me.BarButtonItem80.Caption = "Point Of Sales"
        Me.BarButtonItem80.Id = 305
        Me.BarButtonItem80.Name = "BarButtonItem80"
        '
        'T6
        '
        Me.T6.Caption = "Tukar IMEI Penjualan"
        Me.T6.Id = 65
        Me.T6.Name = "T6"
        '
        'BarButtonItem146
        '
        Me.BarButtonItem146.Caption = "Tukar Barang"
        Me.BarButtonItem146.Id = 66
        Me.BarButtonItem146.Name = "BarButtonItem146"
        '
        'T19
        '
        Me.T19.Caption = "Pengajuan Refund Penjualan"
        Me.T19.Id = 67
        Me.T19.Name = "T19"
        '
        'BarButtonItem148
        '
        Me.BarButtonItem148.Caption = "Transaksi Pengambilan Poin"
        Me.BarButtonItem148.Id = 68
        Me.BarButtonItem148.Name = "BarButtonItem148"
        '
        'BarButtonItem141
        '
        Me.BarButtonItem141.Caption = "Laporan POIN Supplier"
        Me.BarButtonItem141.Id = 69
        Me.BarButtonItem141.Name = "BarButtonItem141"
        '
        'BarButtonItem143
        '
        Me.BarButtonItem143.Caption = "Laporan POIN Pelanggan"
        Me.BarButtonItem143.Id = 70
        Me.BarButtonItem143.Name = "BarButtonItem143"
        '
        'BarSubItem32
        '
        Me.BarSubItem32.Caption = "Poin"
        Me.BarSubItem32.Id = 71
        Me.BarSubItem32.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem148), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem141), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem143)})
        Me.BarSubItem32.Name = "BarSubItem32"
        '
        'BarButtonItem137
        '
        Me.BarButtonItem137.Caption = "Seting Nilai Bonus"
        Me.BarButtonItem137.Id = 72
        Me.BarButtonItem137.Name = "BarButtonItem137"
        '
        'BarButtonItem138
        '
        Me.BarButtonItem138.Caption = "Laporan Bonus Penjualan"
        Me.BarButtonItem138.Id = 73
        Me.BarButtonItem138.Name = "BarButtonItem138"
        '
        'BarSubItem29
        '
        Me.BarSubItem29.Caption = "Bonus Penjualan"
        Me.BarSubItem29.Id = 74
        Me.BarSubItem29.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem137), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem138)})
        Me.BarSubItem29.Name = "BarSubItem29"
        '
        'TF6
        '
        Me.TF6.Caption = "Tagihan Collector"
        Me.TF6.Id = 75
        Me.TF6.Name = "TF6"
        '
        'BarButtonItem12
        '
        Me.BarButtonItem12.Caption = "Laporan Penjualan"
        Me.BarButtonItem12.Id = 76
        Me.BarButtonItem12.Name = "BarButtonItem12"
        '
        'BarButtonItem73
        '
        Me.BarButtonItem73.Caption = "Laporan Penjualan Detil"
        Me.BarButtonItem73.Id = 77
        Me.BarButtonItem73.Name = "BarButtonItem73"
        '
        'BarButtonItem13
        '
        Me.BarButtonItem13.Caption = "Laporan Rekap Penjualan"
        Me.BarButtonItem13.Id = 78
        Me.BarButtonItem13.Name = "BarButtonItem13"
        '
        'BarButtonItem74
        '
        Me.BarButtonItem74.Caption = "Daftar Imei Penjualan"
        Me.BarButtonItem74.Id = 79
        Me.BarButtonItem74.Name = "BarButtonItem74"
        '
        'BarButtonItem237
        '
        Me.BarButtonItem237.Caption = "Daftar Imei Penjualan - Grid"
        Me.BarButtonItem237.Id = 80
        Me.BarButtonItem237.Name = "BarButtonItem237"
        '
        'BarButtonItem14
        '
        Me.BarButtonItem14.Caption = "Laporan Tukar Imei Penjualan"
        Me.BarButtonItem14.Id = 81
        Me.BarButtonItem14.Name = "BarButtonItem14"
        '
        'BarButtonItem147
        '
        Me.BarButtonItem147.Caption = "Laporan Tukar Barang"
        Me.BarButtonItem147.Id = 82
        Me.BarButtonItem147.Name = "BarButtonItem147"
        '
        'BarButtonItem15
        '
        Me.BarButtonItem15.Caption = "Laporan Penjualan Kanvaser"
        Me.BarButtonItem15.Id = 83
        Me.BarButtonItem15.Name = "BarButtonItem15"
        '
        'BarButtonItem16
        '
        Me.BarButtonItem16.Caption = "Laporan Rekap Penjualan Kanvaser"
        Me.BarButtonItem16.Id = 84
        Me.BarButtonItem16.Name = "BarButtonItem16"
        '
        'BarButtonItem252
        '
        Me.BarButtonItem252.Caption = "Laporan Penjualan Supplier"
        Me.BarButtonItem252.Id = 85
        Me.BarButtonItem252.Name = "BarButtonItem252"
        '
        'BarButtonItem79
        '
        Me.BarButtonItem79.Caption = "Laporan Rekap Penjualan Supplier"
        Me.BarButtonItem79.Id = 304
        Me.BarButtonItem79.Name = "BarButtonItem79"
        '
        'BarButtonItem236
        '
        Me.BarButtonItem236.Caption = "Kirim Expedisi Nota Penjualan"
        Me.BarButtonItem236.Id = 86
        Me.BarButtonItem236.Name = "BarButtonItem236"
        '
        'BarSubItem15
        '
        Me.BarSubItem15.Caption = "Lap. Penjualan"
        Me.BarSubItem15.Id = 87
        Me.BarSubItem15.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem12), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem73), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem13), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem74), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem237), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem14), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem147), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem15), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem16), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem252), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem79), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem236)})
        Me.BarSubItem15.Name = "BarSubItem15"
        '
        'L20
        '
        Me.L20.Caption = "Laporan POS"
        Me.L20.Id = 88
        Me.L20.Name = "L20"
        '
        'L21
        '
        Me.L21.Caption = "Laporan Rekap POS"
        Me.L21.Id = 89
        Me.L21.Name = "L21"
        '
        'BarSubItem2
        '
        Me.BarSubItem2.Caption = "Lap. POS"
        Me.BarSubItem2.Id = 90
        Me.BarSubItem2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.L20), New DevExpress.XtraBars.LinkPersistInfo(Me.L21)})
        Me.BarSubItem2.Name = "BarSubItem2"
        '
        'L8
        '
        Me.L8.Caption = "Laporan Penjualan Barang Terlaris"
        Me.L8.Id = 91
        Me.L8.Name = "L8"
        '
        'L11
        '
        Me.L11.Caption = "Laporan Grafik Penjualan Terlaris"
        Me.L11.Id = 92
        Me.L11.Name = "L11"
        '
        'L10
        '
        Me.L10.Caption = "Laporan Grafik Penjualan Bulanan"
        Me.L10.Id = 93
        Me.L10.Name = "L10"
        '
        'BarSubItem3
        '
        Me.BarSubItem3.Caption = "Analisa Penjualan"
        Me.BarSubItem3.Id = 94
        Me.BarSubItem3.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.L8), New DevExpress.XtraBars.LinkPersistInfo(Me.L11), New DevExpress.XtraBars.LinkPersistInfo(Me.L10)})
        Me.BarSubItem3.Name = "BarSubItem3"
        '
        'L22
        '
        Me.L22.Caption = "Laporan Komisi Sales"
        Me.L22.Id = 95
        Me.L22.Name = "L22"
        '
        'L23
        '
        Me.L23.Caption = "Laporan Rekap Komisi Sales"
        Me.L23.Id = 96
        Me.L23.Name = "L23"
        '
        'L19
        '
        Me.L19.Caption = "Proses Update Master Pelanggan"
        Me.L19.Id = 97
        Me.L19.Name = "L19"
        '
        'T7
        '
        Me.T7.Caption = "Retur Pembelian"
        Me.T7.Id = 98
        Me.T7.Name = "T7"
        '
        'T8
        '
        Me.T8.Caption = "Retur Penjualan"
        Me.T8.Id = 99
        Me.T8.Name = "T8"
        '
        'T21
        '
        Me.T21.Caption = "Terima Retur"
        Me.T21.Id = 100
        Me.T21.Name = "T21"
        '
        'T22
        '
        Me.T22.Caption = "Ganti Retur"
        Me.T22.Id = 101
        Me.T22.Name = "T22"
        '
        'BarButtonItem159
        '
        Me.BarButtonItem159.Caption = "Retur Service Supplier"
        Me.BarButtonItem159.Id = 102
        Me.BarButtonItem159.Name = "BarButtonItem159"
        '
        'BarButtonItem160
        '
        Me.BarButtonItem160.Caption = "Terima Service Supplier"
        Me.BarButtonItem160.Id = 103
        Me.BarButtonItem160.Name = "BarButtonItem160"
        '
        'BarButtonItem155
        '
        Me.BarButtonItem155.Caption = "Potong Nota Supplier"
        Me.BarButtonItem155.Id = 104
        Me.BarButtonItem155.Name = "BarButtonItem155"
        '
        'BarButtonItem163
        '
        Me.BarButtonItem163.Caption = "Terima Uang Supplier"
        Me.BarButtonItem163.Id = 105
        Me.BarButtonItem163.Name = "BarButtonItem163"
        '
        'BarButtonItem161
        '
        Me.BarButtonItem161.Caption = "Retur Service Pelanggan"
        Me.BarButtonItem161.Id = 106
        Me.BarButtonItem161.Name = "BarButtonItem161"
        '
        'BarButtonItem162
        '
        Me.BarButtonItem162.Caption = "Ganti Service Pelanggan"
        Me.BarButtonItem162.Id = 107
        Me.BarButtonItem162.Name = "BarButtonItem162"
        '
        'BarButtonItem156
        '
        Me.BarButtonItem156.Caption = "Potong Nota Pelanggan"
        Me.BarButtonItem156.Id = 108
        Me.BarButtonItem156.Name = "BarButtonItem156"
        '
        'BarButtonItem164
        '
        Me.BarButtonItem164.Caption = "Ganti Uang Pelanggan"
        Me.BarButtonItem164.Id = 109
        Me.BarButtonItem164.Name = "BarButtonItem164"
        '
        'BarButtonItem18
        '
        Me.BarButtonItem18.Caption = "Laporan Retur Pembelian"
        Me.BarButtonItem18.Id = 110
        Me.BarButtonItem18.Name = "BarButtonItem18"
        '
        'BarButtonItem19
        '
        Me.BarButtonItem19.Caption = "Laporan Rekap Retur Pembelian"
        Me.BarButtonItem19.Id = 111
        Me.BarButtonItem19.Name = "BarButtonItem19"
        '
        'BarButtonItem20
        '
        Me.BarButtonItem20.Caption = "Laporan Retur Penjualan"
        Me.BarButtonItem20.Id = 112
        Me.BarButtonItem20.Name = "BarButtonItem20"
        '
        'BarButtonItem21
        '
        Me.BarButtonItem21.Caption = "Laporan Rekap Retur Penjualan"
        Me.BarButtonItem21.Id = 113
        Me.BarButtonItem21.Name = "BarButtonItem21"
        '
        'BarSubItem16
        '
        Me.BarSubItem16.Caption = "Lap. Retur"
        Me.BarSubItem16.Id = 114
        Me.BarSubItem16.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem18), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem19), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem20), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem21)})
        Me.BarSubItem16.Name = "BarSubItem16"
        '
        'BarButtonItem83
        '
        Me.BarButtonItem83.Caption = "Laporan Terima Retur Pembelian"
        Me.BarButtonItem83.Id = 115
        Me.BarButtonItem83.Name = "BarButtonItem83"
        '
        'BarButtonItem84
        '
        Me.BarButtonItem84.Caption = "Laporan Rekap Terima Retur Pembelian"
        Me.BarButtonItem84.Id = 116
        Me.BarButtonItem84.Name = "BarButtonItem84"
        '
        'BarButtonItem85
        '
        Me.BarButtonItem85.Caption = "Laporan Sisa Stock Retur Supplier"
        Me.BarButtonItem85.Id = 117
        Me.BarButtonItem85.Name = "BarButtonItem85"
        '
        'BarSubItem30
        '
        Me.BarSubItem30.Caption = "Lap. Terima Retur"
        Me.BarSubItem30.Id = 118
        Me.BarSubItem30.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem83), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem84), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem85)})
        Me.BarSubItem30.Name = "BarSubItem30"
        '
        'BarButtonItem86
        '
        Me.BarButtonItem86.Caption = "Laporan Ganti Retur"
        Me.BarButtonItem86.Id = 119
        Me.BarButtonItem86.Name = "BarButtonItem86"
        '
        'BarButtonItem87
        '
        Me.BarButtonItem87.Caption = "Laporan Rekap Ganti Retur"
        Me.BarButtonItem87.Id = 120
        Me.BarButtonItem87.Name = "BarButtonItem87"
        '
        'BarButtonItem88
        '
        Me.BarButtonItem88.Caption = "Laporan Sisa Stock Retur Pelanggan"
        Me.BarButtonItem88.Id = 121
        Me.BarButtonItem88.Name = "BarButtonItem88"
        '
        'BarSubItem31
        '
        Me.BarSubItem31.Caption = "Lap. Ganti Retur"
        Me.BarSubItem31.Id = 122
        Me.BarSubItem31.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem86), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem87), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem88)})
        Me.BarSubItem31.Name = "BarSubItem31"
        '
        'BarButtonItem167
        '
        Me.BarButtonItem167.Caption = "Laporan Retur Service Supplier"
        Me.BarButtonItem167.Id = 123
        Me.BarButtonItem167.Name = "BarButtonItem167"
        '
        'BarButtonItem168
        '
        Me.BarButtonItem168.Caption = "Laporan Rekap Retur Service Supplier"
        Me.BarButtonItem168.Id = 124
        Me.BarButtonItem168.Name = "BarButtonItem168"
        '
        'BarButtonItem169
        '
        Me.BarButtonItem169.Caption = "Laporan Terima Retur Service Supplier"
        Me.BarButtonItem169.Id = 125
        Me.BarButtonItem169.Name = "BarButtonItem169"
        '
        'BarButtonItem185
        '
        Me.BarButtonItem185.Caption = "Laporan Rekap Terima Service Supplier"
        Me.BarButtonItem185.Id = 126
        Me.BarButtonItem185.Name = "BarButtonItem185"
        '
        'BarButtonItem165
        '
        Me.BarButtonItem165.Caption = "Lap. Stock Retur Service di Supplier"
        Me.BarButtonItem165.Id = 127
        Me.BarButtonItem165.Name = "BarButtonItem165"
        '
        'BarButtonItem171
        '
        Me.BarButtonItem171.Caption = "Laporan Potong Nota Service Supplier"
        Me.BarButtonItem171.Id = 128
        Me.BarButtonItem171.Name = "BarButtonItem171"
        '
        'BarButtonItem202
        '
        Me.BarButtonItem202.Caption = "Laporan Rekap Potong Nota Service Supplier"
        Me.BarButtonItem202.Id = 129
        Me.BarButtonItem202.Name = "BarButtonItem202"
        '
        'BarButtonItem179
        '
        Me.BarButtonItem179.Caption = "Laporan Saldo Potong Nota Supplier"
        Me.BarButtonItem179.Id = 130
        Me.BarButtonItem179.Name = "BarButtonItem179"
        '
        'BarButtonItem172
        '
        Me.BarButtonItem172.Caption = "Laporan Terima Uang Service"
        Me.BarButtonItem172.Id = 131
        Me.BarButtonItem172.Name = "BarButtonItem172"
        '
        'BarSubItem33
        '
        Me.BarSubItem33.Caption = "Lap. Retur Service Supplier"
        Me.BarSubItem33.Id = 132
        Me.BarSubItem33.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem167), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem168), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem169), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem185), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem165), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem171), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem202), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem179), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem172)})
        Me.BarSubItem33.Name = "BarSubItem33"
        '
        'BarButtonItem173
        '
        Me.BarButtonItem173.Caption = "Laporan Retur Service Pelanggan"
        Me.BarButtonItem173.Id = 133
        Me.BarButtonItem173.Name = "BarButtonItem173"
        '
        'BarButtonItem174
        '
        Me.BarButtonItem174.Caption = "Laporan Rekap Retur Service Pelanggan"
        Me.BarButtonItem174.Id = 134
        Me.BarButtonItem174.Name = "BarButtonItem174"
        '
        'BarButtonItem175
        '
        Me.BarButtonItem175.Caption = "Laporan Ganti Service Pelanggan"
        Me.BarButtonItem175.Id = 135
        Me.BarButtonItem175.Name = "BarButtonItem175"
        '
        'BarButtonItem186
        '
        Me.BarButtonItem186.Caption = "Laporan Rekap Ganti Service Pelanggan"
        Me.BarButtonItem186.Id = 136
        Me.BarButtonItem186.Name = "BarButtonItem186"
        '
        'BarButtonItem166
        '
        Me.BarButtonItem166.Caption = "Laporan Stock Retur Service Pelanggan"
        Me.BarButtonItem166.Id = 137
        Me.BarButtonItem166.Name = "BarButtonItem166"
        '
        'BarButtonItem177
        '
        Me.BarButtonItem177.Caption = "Laporan Potong Nota Service Pelanggan"
        Me.BarButtonItem177.Id = 138
        Me.BarButtonItem177.Name = "BarButtonItem177"
        '
        'BarButtonItem201
        '
        Me.BarButtonItem201.Caption = "Laporan Rekap Potong Nota Service Pelanggan"
        Me.BarButtonItem201.Id = 139
        Me.BarButtonItem201.Name = "BarButtonItem201"
        '
        'BarButtonItem180
        '
        Me.BarButtonItem180.Caption = "Laporan Saldo Potong Nota Pelanggan"
        Me.BarButtonItem180.Id = 140
        Me.BarButtonItem180.Name = "BarButtonItem180"
        '
        'BarButtonItem178
        '
        Me.BarButtonItem178.Caption = "Laporan Ganti Uang Service"
        Me.BarButtonItem178.Id = 141
        Me.BarButtonItem178.Name = "BarButtonItem178"
        '
        'BarSubItem34
        '
        Me.BarSubItem34.Caption = "Lap. Retur Service Pelanggan"
        Me.BarSubItem34.Id = 142
        Me.BarSubItem34.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem173), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem174), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem175), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem186), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem166), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem177), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem201), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem180), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem178)})
        Me.BarSubItem34.Name = "BarSubItem34"
        '
        'M15
        '
        Me.M15.Caption = "Master Karyawan"
        Me.M15.Id = 143
        Me.M15.Name = "M15"
        '
        'TS1
        '
        Me.TS1.Caption = "Service Masuk"
        Me.TS1.Id = 144
        Me.TS1.Name = "TS1"
        '
        'TS2
        '
        Me.TS2.Caption = "Pengerjaan Service"
        Me.TS2.Id = 145
        Me.TS2.Name = "TS2"
        '
        'TS3
        '
        Me.TS3.Caption = "Service External"
        Me.TS3.Id = 146
        Me.TS3.Name = "TS3"
        '
        'TS6
        '
        Me.TS6.Caption = "Kembali External"
        Me.TS6.Id = 147
        Me.TS6.Name = "TS6"
        '
        'TS7
        '
        Me.TS7.Caption = "Service Selesai"
        Me.TS7.Id = 148
        Me.TS7.Name = "TS7"
        '
        'TS8
        '
        Me.TS8.Caption = "Reject Service"
        Me.TS8.Id = 149
        Me.TS8.Name = "TS8"
        '
        'TS5
        '
        Me.TS5.Caption = "Swap Imei Service"
        Me.TS5.Id = 150
        Me.TS5.Name = "TS5"
        '
        'TS4
        '
        Me.TS4.Caption = "Potong Nota Service Pelanggan"
        Me.TS4.Id = 151
        Me.TS4.Name = "TS4"
        '
        'TS4B
        '
        Me.TS4B.Caption = "Potong Nota Service Supplier"
        Me.TS4B.Id = 152
        Me.TS4B.Name = "TS4B"
        '
        'BarButtonItem112
        '
        Me.BarButtonItem112.Caption = "Status Service"
        Me.BarButtonItem112.Id = 153
        Me.BarButtonItem112.Name = "BarButtonItem112"
        '
        'BarButtonItem115
        '
        Me.BarButtonItem115.Caption = "Laporan Service Masuk"
        Me.BarButtonItem115.Id = 154
        Me.BarButtonItem115.Name = "BarButtonItem115"
        '
        'BarButtonItem113
        '
        Me.BarButtonItem113.Caption = "Laporan Stock Service"
        Me.BarButtonItem113.Id = 155
        Me.BarButtonItem113.Name = "BarButtonItem113"
        '
        'BarButtonItem114
        '
        Me.BarButtonItem114.Caption = "Laporan Historis SN Service"
        Me.BarButtonItem114.Id = 156
        Me.BarButtonItem114.Name = "BarButtonItem114"
        '
        'BarButtonItem116
        '
        Me.BarButtonItem116.Caption = "Laporan Kerja Teknisi"
        Me.BarButtonItem116.Id = 157
        Me.BarButtonItem116.Name = "BarButtonItem116"
        '
        'BarButtonItem117
        '
        Me.BarButtonItem117.Caption = "Laporan Service External"
        Me.BarButtonItem117.Id = 158
        Me.BarButtonItem117.Name = "BarButtonItem117"
        '
        'BarButtonItem152
        '
        Me.BarButtonItem152.Caption = "Laporan Kembali External"
        Me.BarButtonItem152.Id = 159
        Me.BarButtonItem152.Name = "BarButtonItem152"
        '
        'BarButtonItem153
        '
        Me.BarButtonItem153.Caption = "Laporan Service Selesai"
        Me.BarButtonItem153.Id = 160
        Me.BarButtonItem153.Name = "BarButtonItem153"
        '
        'BarButtonItem154
        '
        Me.BarButtonItem154.Caption = "Laporan Reject Service"
        Me.BarButtonItem154.Id = 161
        Me.BarButtonItem154.Name = "BarButtonItem154"
        '
        'BarButtonItem151
        '
        Me.BarButtonItem151.Caption = "Laporan Swap Imei Service"
        Me.BarButtonItem151.Id = 162
        Me.BarButtonItem151.Name = "BarButtonItem151"
        '
        'BarButtonItem149
        '
        Me.BarButtonItem149.Caption = "Laporan Potong Nota Pelanggan"
        Me.BarButtonItem149.Id = 163
        Me.BarButtonItem149.Name = "BarButtonItem149"
        '
        'BarButtonItem150
        '
        Me.BarButtonItem150.Caption = "Laporan Potong Nota Supplier"
        Me.BarButtonItem150.Id = 164
        Me.BarButtonItem150.Name = "BarButtonItem150"
        '
        'BarSubItem21
        '
        Me.BarSubItem21.Caption = "Lap. Service"
        Me.BarSubItem21.Id = 165
        Me.BarSubItem21.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem115), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem113), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem114), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem116), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem117), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem152), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem153), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem154), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem151), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem149), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem150)})
        Me.BarSubItem21.Name = "BarSubItem21"
        '
        'L24
        '
        Me.L24.Caption = "Laporan Laba/Rugi Service"
        Me.L24.Id = 166
        Me.L24.Name = "L24"
        '
        'BarButtonItem135
        '
        Me.BarButtonItem135.Caption = "Laporan Rekap Laba/Rugi Service"
        Me.BarButtonItem135.Id = 167
        Me.BarButtonItem135.Name = "BarButtonItem135"
        '
        'BarButtonItem136
        '
        Me.BarButtonItem136.Caption = "Hitung Ulang HPP Service"
        Me.BarButtonItem136.Id = 168
        Me.BarButtonItem136.Name = "BarButtonItem136"
        '
        'BarButtonItem133
        '
        Me.BarButtonItem133.Caption = "Proses ReIndex Imei Service"
        Me.BarButtonItem133.Id = 169
        Me.BarButtonItem133.Name = "BarButtonItem133"
        '
        'BarButtonItem246
        '
        Me.BarButtonItem246.Caption = "Proses Reindex Imei Service"
        Me.BarButtonItem246.Id = 170
        Me.BarButtonItem246.Name = "BarButtonItem246"
        '
        'M11
        '
        Me.M11.Caption = "Master Tipe Bayar"
        Me.M11.Id = 171
        Me.M11.Name = "M11"
        '
        'T12
        '
        Me.T12.Caption = "Pembayaran"
        Me.T12.Id = 172
        Me.T12.Name = "T12"
        '
        'T13
        '
        Me.T13.Caption = "Nota Debet"
        Me.T13.Id = 173
        Me.T13.Name = "T13"
        '
        'T15
        '
        Me.T15.Caption = "Penerimaan"
        Me.T15.Id = 174
        Me.T15.Name = "T15"
        '
        'T16
        '
        Me.T16.Caption = "Nota Kredit"
        Me.T16.Id = 175
        Me.T16.Name = "T16"
        '
        'T23
        '
        Me.T23.Caption = "Transaksi Kas Masuk"
        Me.T23.Id = 176
        Me.T23.Name = "T23"
        '
        'T24
        '
        Me.T24.Caption = "Transaksi Kas Keluar"
        Me.T24.Id = 177
        Me.T24.Name = "T24"
        '
        'BarButtonItem245
        '
        Me.BarButtonItem245.Caption = "Transfer Kas/Bank"
        Me.BarButtonItem245.Id = 178
        Me.BarButtonItem245.Name = "BarButtonItem245"
        '
        'BarButtonItem106
        '
        Me.BarButtonItem106.Caption = "Uang Muka Pembelian"
        Me.BarButtonItem106.Id = 179
        Me.BarButtonItem106.Name = "BarButtonItem106"
        '
        'BarButtonItem107
        '
        Me.BarButtonItem107.Caption = "Uang Muka Penjualan"
        Me.BarButtonItem107.Id = 180
        Me.BarButtonItem107.Name = "BarButtonItem107"
        '
        'BarButtonItem108
        '
        Me.BarButtonItem108.Caption = "Transaksi Giro"
        Me.BarButtonItem108.Id = 181
        Me.BarButtonItem108.Name = "BarButtonItem108"
        '
        'BarButtonItem109
        '
        Me.BarButtonItem109.Caption = "Pencairan Giro Untuk Penerimaan"
        Me.BarButtonItem109.Id = 182
        Me.BarButtonItem109.Name = "BarButtonItem109"
        '
        'BarButtonItem93
        '
        Me.BarButtonItem93.Caption = "Laporan Kas Harian"
        Me.BarButtonItem93.Id = 183
        Me.BarButtonItem93.Name = "BarButtonItem93"
        '
        'BarButtonItem94
        '
        Me.BarButtonItem94.Caption = "Laporan Transaksi"
        Me.BarButtonItem94.Id = 184
        Me.BarButtonItem94.Name = "BarButtonItem94"
        '
        'L13
        '
        Me.L13.Caption = "Laporan Harian"
        Me.L13.Id = 185
        Me.L13.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem93), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem94)})
        Me.L13.Name = "L13"
        '
        'BarButtonItem24
        '
        Me.BarButtonItem24.Caption = "Laporan Hutang Dagang"
        Me.BarButtonItem24.Id = 186
        Me.BarButtonItem24.Name = "BarButtonItem24"
        '
        'BarButtonItem69
        '
        Me.BarButtonItem69.Caption = "Laporan Hutang Dagang Detil"
        Me.BarButtonItem69.Id = 187
        Me.BarButtonItem69.Name = "BarButtonItem69"
        '
        'BarButtonItem25
        '
        Me.BarButtonItem25.Caption = "Laporan Rekap Hutang Dagang"
        Me.BarButtonItem25.Id = 188
        Me.BarButtonItem25.Name = "BarButtonItem25"
        '
        'BarButtonItem26
        '
        Me.BarButtonItem26.Caption = "Laporan Kartu Hutang"
        Me.BarButtonItem26.Id = 189
        Me.BarButtonItem26.Name = "BarButtonItem26"
        '
        'BarButtonItem27
        '
        Me.BarButtonItem27.Caption = "Laporan Umur Hutang"
        Me.BarButtonItem27.Id = 190
        Me.BarButtonItem27.Name = "BarButtonItem27"
        '
        'BarButtonItem30
        '
        Me.BarButtonItem30.Caption = "Laporan Pembayaran"
        Me.BarButtonItem30.Id = 191
        Me.BarButtonItem30.Name = "BarButtonItem30"
        '
        'BarButtonItem31
        '
        Me.BarButtonItem31.Caption = "Laporan Nota Debet"
        Me.BarButtonItem31.Id = 192
        Me.BarButtonItem31.Name = "BarButtonItem31"
        '
        'L14
        '
        Me.L14.Caption = "Laporan Hutang Dagang"
        Me.L14.Id = 193
        Me.L14.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem24), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem69), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem25), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem26), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem27), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem30), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem31)})
        Me.L14.Name = "L14"
        '
        'BarButtonItem32
        '
        Me.BarButtonItem32.Caption = "Laporan Piutang Dagang"
        Me.BarButtonItem32.Id = 194
        Me.BarButtonItem32.Name = "BarButtonItem32"
        '
        'BarButtonItem72
        '
        Me.BarButtonItem72.Caption = "Laporan Piutang Dagang Detil"
        Me.BarButtonItem72.Id = 195
        Me.BarButtonItem72.Name = "BarButtonItem72"
        '
        'BarButtonItem224
        '
        Me.BarButtonItem224.Caption = "Laporan Piutang Dagang"
        Me.BarButtonItem224.Id = 196
        Me.BarButtonItem224.Name = "BarButtonItem224"
        '
        'BarButtonItem33
        '
        Me.BarButtonItem33.Caption = "Laporan Rekap Piutang Dagang"
        Me.BarButtonItem33.Id = 197
        Me.BarButtonItem33.Name = "BarButtonItem33"
        '
        'BarButtonItem34
        '
        Me.BarButtonItem34.Caption = "Laporan Kartu Piutang"
        Me.BarButtonItem34.Id = 198
        Me.BarButtonItem34.Name = "BarButtonItem34"
        '
        'BarButtonItem35
        '
        Me.BarButtonItem35.Caption = "Laporan Umur Piutang"
        Me.BarButtonItem35.Id = 199
        Me.BarButtonItem35.Name = "BarButtonItem35"
        '
        'BarButtonItem36
        '
        Me.BarButtonItem36.Caption = "Laporan Penerimaan"
        Me.BarButtonItem36.Id = 200
        Me.BarButtonItem36.Name = "BarButtonItem36"
        '
        'BarButtonItem37
        '
        Me.BarButtonItem37.Caption = "Laporan Nota Kredit"
        Me.BarButtonItem37.Id = 201
        Me.BarButtonItem37.Name = "BarButtonItem37"
        '
        'L15
        '
        Me.L15.Caption = "Laporan Piutang Dagang"
        Me.L15.Id = 202
        Me.L15.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem32), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem72), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem224), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem33), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem34), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem35), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem36), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem37)})
        Me.L15.Name = "L15"
        '
        'L16A
        '
        Me.L16A.Caption = "Laporan Kas Masuk"
        Me.L16A.Id = 203
        Me.L16A.Name = "L16A"
        '
        'L16B
        '
        Me.L16B.Caption = "Laporan Kas Keluar"
        Me.L16B.Id = 204
        Me.L16B.Name = "L16B"
        '
        'L17A
        '
        Me.L17A.Caption = "Laporan Mutasi Kas/Bank"
        Me.L17A.Id = 205
        Me.L17A.Name = "L17A"
        '
        'BarSubItem18
        '
        Me.BarSubItem18.Caption = "Laporan Kas/Bank"
        Me.BarSubItem18.Id = 206
        Me.BarSubItem18.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.L16A), New DevExpress.XtraBars.LinkPersistInfo(Me.L16B), New DevExpress.XtraBars.LinkPersistInfo(Me.L17A)})
        Me.BarSubItem18.Name = "BarSubItem18"
        '
        'BarButtonItem110
        '
        Me.BarButtonItem110.Caption = "Laporan Uang Muka Pembelian"
        Me.BarButtonItem110.Id = 207
        Me.BarButtonItem110.Name = "BarButtonItem110"
        '
        'BarButtonItem111
        '
        Me.BarButtonItem111.Caption = "Laporan Uang Muka Penjualan"
        Me.BarButtonItem111.Id = 208
        Me.BarButtonItem111.Name = "BarButtonItem111"
        '
        'BarButtonItem124
        '
        Me.BarButtonItem124.Caption = "Laporan Giro"
        Me.BarButtonItem124.Id = 209
        Me.BarButtonItem124.Name = "BarButtonItem124"
        '
        'BarSubItem17
        '
        Me.BarSubItem17.Caption = "Lap. Uang Muka dan Giro"
        Me.BarSubItem17.Id = 210
        Me.BarSubItem17.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem110), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem111), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem124)})
        Me.BarSubItem17.Name = "BarSubItem17"
        '
        'L12
        '
        Me.L12.Caption = "Laporan Jatuh Tempo"
        Me.L12.Id = 211
        Me.L12.Name = "L12"
        '
        'T1
        '
        Me.T1.Caption = "Persediaan Awal"
        Me.T1.Id = 212
        Me.T1.Name = "T1"
        '
        'T11
        '
        Me.T11.Caption = "Hutang Dagang Awal"
        Me.T11.Id = 213
        Me.T11.Name = "T11"
        '
        'T14
        '
        Me.T14.Caption = "Piutang Dagang Awal"
        Me.T14.Id = 214
        Me.T14.Name = "T14"
        '
        'BarButtonItem139
        '
        Me.BarButtonItem139.Caption = "Laporan Persediaan Awal"
        Me.BarButtonItem139.Id = 215
        Me.BarButtonItem139.Name = "BarButtonItem139"
        '
        'BarButtonItem140
        '
        Me.BarButtonItem140.Caption = "Laporan Rekap Persediaan Awal"
        Me.BarButtonItem140.Id = 216
        Me.BarButtonItem140.Name = "BarButtonItem140"
        '
        'BarButtonItem219
        '
        Me.BarButtonItem219.Caption = "Laporan Hutang Dagang Awal"
        Me.BarButtonItem219.Id = 217
        Me.BarButtonItem219.Name = "BarButtonItem219"
        '
        'BarButtonItem220
        '
        Me.BarButtonItem220.Caption = "Laporan Piutang Dagang Awal"
        Me.BarButtonItem220.Id = 218
        Me.BarButtonItem220.Name = "BarButtonItem220"
        '
        'BarSubItem13
        '
        Me.BarSubItem13.Caption = "Lap. Saldo Awal"
        Me.BarSubItem13.Id = 219
        Me.BarSubItem13.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem139), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem140), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem219), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem220)})
        Me.BarSubItem13.Name = "BarSubItem13"
        '
        'T26
        '
        Me.T26.Caption = "Auto Generate Keuangan"
        Me.T26.Id = 220
        Me.T26.Name = "T26"
        '
        'L18A
        '
        Me.L18A.Caption = "Laporan Laba/Rugi"
        Me.L18A.Id = 221
        Me.L18A.Name = "L18A"
        '
        'L18B
        '
        Me.L18B.Caption = "Laporan Rekap Laba/Rugi"
        Me.L18B.Id = 222
        Me.L18B.Name = "L18B"
        '
        'BarButtonItem142
        '
        Me.BarButtonItem142.Caption = "Laporan Laba/Rugi Pembelian"
        Me.BarButtonItem142.Id = 223
        Me.BarButtonItem142.Name = "BarButtonItem142"
        '
        'BarButtonItem222
        '
        Me.BarButtonItem222.Caption = "Laporan Laba/Rugi Pembelian 2"
        Me.BarButtonItem222.Id = 224
        Me.BarButtonItem222.Name = "BarButtonItem222"
        '
        'BarButtonItem200
        '
        Me.BarButtonItem200.Caption = "Laporan Laba/Rugi Supplier"
        Me.BarButtonItem200.Id = 225
        Me.BarButtonItem200.Name = "BarButtonItem200"
        '
        'BarButtonItem187
        '
        Me.BarButtonItem187.Caption = "Daftar Perkiraan"
        Me.BarButtonItem187.Id = 226
        Me.BarButtonItem187.Name = "BarButtonItem187"
        '
        'BarButtonItem210
        '
        Me.BarButtonItem210.Caption = "Sub Perkiraan"
        Me.BarButtonItem210.Id = 227
        Me.BarButtonItem210.Name = "BarButtonItem210"
        '
        'BarButtonItem188
        '
        Me.BarButtonItem188.Caption = "Format Neraca"
        Me.BarButtonItem188.Id = 228
        Me.BarButtonItem188.Name = "BarButtonItem188"
        '
        'BarButtonItem189
        '
        Me.BarButtonItem189.Caption = "Format Laba Rugi"
        Me.BarButtonItem189.Id = 229
        Me.BarButtonItem189.Name = "BarButtonItem189"
        '
        'BarButtonItem209
        '
        Me.BarButtonItem209.Caption = "Setting Perkiraan Master Trading"
        Me.BarButtonItem209.Id = 230
        Me.BarButtonItem209.Name = "BarButtonItem209"
        '
        'BarButtonItem191
        '
        Me.BarButtonItem191.Caption = "Neraca Saldo"
        Me.BarButtonItem191.Id = 231
        Me.BarButtonItem191.Name = "BarButtonItem191"
        '
        'BarButtonItem192
        '
        Me.BarButtonItem192.Caption = "Aktiva Tetap"
        Me.BarButtonItem192.Id = 232
        Me.BarButtonItem192.Name = "BarButtonItem192"
        '
        'BarButtonItem193
        '
        Me.BarButtonItem193.Caption = "Jurnal Umum"
        Me.BarButtonItem193.Id = 233
        Me.BarButtonItem193.Name = "BarButtonItem193"
        '
        'BarButtonItem194
        '
        Me.BarButtonItem194.Caption = "Jurnal Berulang"
        Me.BarButtonItem194.Id = 234
        Me.BarButtonItem194.Name = "BarButtonItem194"
        '
        'BarButtonItem212
        '
        Me.BarButtonItem212.Caption = "Kas Masuk"
        Me.BarButtonItem212.Id = 235
        Me.BarButtonItem212.Name = "BarButtonItem212"
        '
        'BarButtonItem213
        '
        Me.BarButtonItem213.Caption = "Kas Keluar"
        Me.BarButtonItem213.Id = 236
        Me.BarButtonItem213.Name = "BarButtonItem213"
        '
        'BarButtonItem223
        '
        Me.BarButtonItem223.Caption = "Proses L/R Ditahan"
        Me.BarButtonItem223.Id = 237
        Me.BarButtonItem223.Name = "BarButtonItem223"
        '
        'BarButtonItem207
        '
        Me.BarButtonItem207.Caption = "Form Posting GL"
        Me.BarButtonItem207.Id = 238
        Me.BarButtonItem207.Name = "BarButtonItem207"
        '
        'BarButtonItem208
        '
        Me.BarButtonItem208.Caption = "Parameter System GL"
        Me.BarButtonItem208.Id = 239
        Me.BarButtonItem208.Name = "BarButtonItem208"
        '
        'BarButtonItem195
        '
        Me.BarButtonItem195.Caption = "Laporan Neraca Percobaan"
        Me.BarButtonItem195.Id = 240
        Me.BarButtonItem195.Name = "BarButtonItem195"
        '
        'BarButtonItem196
        '
        Me.BarButtonItem196.Caption = "Laporan Buku Besar"
        Me.BarButtonItem196.Id = 241
        Me.BarButtonItem196.Name = "BarButtonItem196"
        '
        'BarButtonItem211
        '
        Me.BarButtonItem211.Caption = "Lap. Jurnal Trading"
        Me.BarButtonItem211.Id = 242
        Me.BarButtonItem211.Name = "BarButtonItem211"
        '
        'BarButtonItem215
        '
        Me.BarButtonItem215.Caption = "Laporan Aktiva Tetap"
        Me.BarButtonItem215.Id = 243
        Me.BarButtonItem215.Name = "BarButtonItem215"
        '
        'BarButtonItem214
        '
        Me.BarButtonItem214.Caption = "Laporan Jurnal Umum"
        Me.BarButtonItem214.Id = 244
        Me.BarButtonItem214.Name = "BarButtonItem214"
        '
        'BarButtonItem216
        '
        Me.BarButtonItem216.Caption = "Laporan Jurnal Berulang"
        Me.BarButtonItem216.Id = 245
        Me.BarButtonItem216.Name = "BarButtonItem216"
        '
        'BarButtonItem217
        '
        Me.BarButtonItem217.Caption = "Laporan Kas GL"
        Me.BarButtonItem217.Id = 246
        Me.BarButtonItem217.Name = "BarButtonItem217"
        '
        'BarButtonItem204
        '
        Me.BarButtonItem204.Caption = "Laporan SN-Laba/Rugi"
        Me.BarButtonItem204.Id = 247
        Me.BarButtonItem204.Name = "BarButtonItem204"
        '
        'BarButtonItem205
        '
        Me.BarButtonItem205.Caption = "Laporan GL - Laba/Rugi"
        Me.BarButtonItem205.Id = 248
        Me.BarButtonItem205.Name = "BarButtonItem205"
        '
        'BarButtonItem206
        '
        Me.BarButtonItem206.Caption = "Laporan GL - Neraca Saldo"
        Me.BarButtonItem206.Id = 249
        Me.BarButtonItem206.Name = "BarButtonItem206"
        '
        'BarButtonItem203
        '
        Me.BarButtonItem203.Caption = "Laporan TR-Laba/Rugi"
        Me.BarButtonItem203.Id = 250
        Me.BarButtonItem203.Name = "BarButtonItem203"
        '
        'BarSubItem26
        '
        Me.BarSubItem26.Caption = "Lap. General Ledger"
        Me.BarSubItem26.Id = 251
        Me.BarSubItem26.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem195), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem196), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem211), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem215), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem214), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem216), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem217), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem204), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem205), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem206), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem203)})
        Me.BarSubItem26.Name = "BarSubItem26"
        '
        'BarButtonItem78
        '
        Me.BarButtonItem78.Caption = "Monitor Saldo Efektif"
        Me.BarButtonItem78.Id = 303
        Me.BarButtonItem78.Name = "BarButtonItem78"
        '
        'UUser
        '
        Me.UUser.Caption = "Master User"
        Me.UUser.Id = 252
        Me.UUser.Name = "UUser"
        '
        'ULevel
        '
        Me.ULevel.Caption = "Master Level"
        Me.ULevel.Id = 253
        Me.ULevel.Name = "ULevel"
        '
        'UDesignReport
        '
        Me.UDesignReport.Caption = "Report"
        Me.UDesignReport.Id = 254
        Me.UDesignReport.Name = "UDesignReport"
        '
        'BarButtonItem41
        '
        Me.BarButtonItem41.Caption = "Show Password"
        Me.BarButtonItem41.Id = 255
        Me.BarButtonItem41.Name = "BarButtonItem41"
        '
        'BarButtonItem6
        '
        Me.BarButtonItem6.Caption = "Parameter System"
        Me.BarButtonItem6.Id = 256
        Me.BarButtonItem6.Name = "BarButtonItem6"
        '
        'BarButtonItem67
        '
        Me.BarButtonItem67.Caption = "Lock Transaksi"
        Me.BarButtonItem67.Id = 257
        Me.BarButtonItem67.Name = "BarButtonItem67"
        '
        'BarButtonItem68
        '
        Me.BarButtonItem68.Caption = "Tabel Transaksi"
        Me.BarButtonItem68.Id = 258
        Me.BarButtonItem68.Name = "BarButtonItem68"
        '
        'BarButtonItem125
        '
        Me.BarButtonItem125.Caption = "Multi Toko"
        Me.BarButtonItem125.Id = 259
        Me.BarButtonItem125.Name = "BarButtonItem125"
        '
        'BarButtonItem126
        '
        Me.BarButtonItem126.Caption = "Master Toko"
        Me.BarButtonItem126.Id = 260
        Me.BarButtonItem126.Name = "BarButtonItem126"
        '
        'BarEditItem2
        '
        Me.BarEditItem2.Caption = "Bahasa :"
        Me.BarEditItem2.Edit = Me.RepositoryItemComboBox1
        Me.BarEditItem2.Id = 261
        Me.BarEditItem2.Name = "BarEditItem2"
        '
        'BarButtonItem7
        '
        Me.BarButtonItem7.Caption = "Hapus Data"
        Me.BarButtonItem7.Id = 262
        Me.BarButtonItem7.Name = "BarButtonItem7"
        '
        'BarButtonItem38
        '
        Me.BarButtonItem38.Caption = "Transfer Data"
        Me.BarButtonItem38.Id = 263
        Me.BarButtonItem38.Name = "BarButtonItem38"
        '
        'BarButtonItem218
        '
        Me.BarButtonItem218.Caption = "Transfer Data dari Siscom"
        Me.BarButtonItem218.Id = 264
        Me.BarButtonItem218.Name = "BarButtonItem218"
        '
        'BarButtonItem226
        '
        Me.BarButtonItem226.Caption = "Data Master Barang ke Excel"
        Me.BarButtonItem226.Id = 265
        Me.BarButtonItem226.Name = "BarButtonItem226"
        '
        'BarButtonItem240
        '
        Me.BarButtonItem240.Caption = "Import Shopee"
        Me.BarButtonItem240.Id = 266
        Me.BarButtonItem240.Name = "BarButtonItem240"
        '
        'BarButtonItem77
        '
        Me.BarButtonItem77.Caption = "Sinkron Data ke Server"
        Me.BarButtonItem77.Id = 302
        Me.BarButtonItem77.Name = "BarButtonItem77"
        '
        'BarButtonItem102
        '
        Me.BarButtonItem102.Caption = "Hitung Ulang HPP Penjualan"
        Me.BarButtonItem102.Id = 267
        Me.BarButtonItem102.Name = "BarButtonItem102"
        '
        'BarButtonItem104
        '
        Me.BarButtonItem104.Caption = "Hitung Ulang Stock"
        Me.BarButtonItem104.Id = 268
        Me.BarButtonItem104.Name = "BarButtonItem104"
        '
        'BarButtonItem221
        '
        Me.BarButtonItem221.Caption = "Hitung Ulang Harga di Transfer Gudang untuk Tracking 2"
        Me.BarButtonItem221.Id = 269
        Me.BarButtonItem221.Name = "BarButtonItem221"
        '
        'BarButtonItem75
        '
        Me.BarButtonItem75.Caption = "Update HPP Elektrik"
        Me.BarButtonItem75.Id = 270
        Me.BarButtonItem75.Name = "BarButtonItem75"
        '
        'BarButtonItem248
        '
        Me.BarButtonItem248.Caption = "Refresh Netto Penjualan"
        Me.BarButtonItem248.Id = 271
        Me.BarButtonItem248.Name = "BarButtonItem248"
        '
        'BarButtonItem235
        '
        Me.BarButtonItem235.Caption = "Form Update Harga Stock"
        Me.BarButtonItem235.Id = 272
        Me.BarButtonItem235.Name = "BarButtonItem235"
        '
        'BarSubItem22
        '
        Me.BarSubItem22.Caption = "Hitung Ulang"
        Me.BarSubItem22.Id = 273
        Me.BarSubItem22.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem102), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem104), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem221), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem75), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem248), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem235)})
        Me.BarSubItem22.Name = "BarSubItem22"
        '
        'BarButtonItem184
        '
        Me.BarButtonItem184.Caption = "Ganti Kel. Barang di Master Barang"
        Me.BarButtonItem184.Id = 274
        Me.BarButtonItem184.Name = "BarButtonItem184"
        '
        'BarButtonItem181
        '
        Me.BarButtonItem181.Caption = "Rubah Salesman di Transaksi Per Pelanggan"
        Me.BarButtonItem181.Id = 275
        Me.BarButtonItem181.Name = "BarButtonItem181"
        '
        'BarButtonItem199
        '
        Me.BarButtonItem199.Caption = "Rubah Pelanggan di Transaksi"
        Me.BarButtonItem199.Id = 276
        Me.BarButtonItem199.Name = "BarButtonItem199"
        '
        'BarSubItem23
        '
        Me.BarSubItem23.Caption = "Rubah Data"
        Me.BarSubItem23.Id = 277
        Me.BarSubItem23.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem184), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem181), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem199)})
        Me.BarSubItem23.Name = "BarSubItem23"
        '
        'BarButtonItem100
        '
        Me.BarButtonItem100.Caption = "Proses Reset Status SN"
        Me.BarButtonItem100.Id = 278
        Me.BarButtonItem100.Name = "BarButtonItem100"
        '
        'BarButtonItem132
        '
        Me.BarButtonItem132.Caption = "Proses ReIndex Imei"
        Me.BarButtonItem132.Id = 279
        Me.BarButtonItem132.Name = "BarButtonItem132"
        '
        'BarButtonItem234
        '
        Me.BarButtonItem234.Caption = "Check Tanggal Penjualan Lebih Kecil dari Beli"
        Me.BarButtonItem234.Id = 280
        Me.BarButtonItem234.Name = "BarButtonItem234"
        '
        'BarSubItem24
        '
        Me.BarSubItem24.Caption = "Proses IMEI"
        Me.BarSubItem24.Id = 281
        Me.BarSubItem24.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem100), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem132), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem234)})
        Me.BarSubItem24.Name = "BarSubItem24"
        '
        'BarButtonItem134
        '
        Me.BarButtonItem134.Caption = "Cek Stock Minus"
        Me.BarButtonItem134.Id = 282
        Me.BarButtonItem134.Name = "BarButtonItem134"
        '
        'BarButtonItem176
        '
        Me.BarButtonItem176.Caption = "Fix Gudang Kosong"
        Me.BarButtonItem176.Id = 283
        Me.BarButtonItem176.Name = "BarButtonItem176"
        '
        'BarButtonItem247
        '
        Me.BarButtonItem247.Caption = "Fix Inpos Tipe Bayar"
        Me.BarButtonItem247.Id = 284
        Me.BarButtonItem247.Name = "BarButtonItem247"
        '
        'BarSubItem25
        '
        Me.BarSubItem25.Caption = "Perbaikan Data"
        Me.BarSubItem25.Id = 285
        Me.BarSubItem25.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem134), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem176), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem247)})
        Me.BarSubItem25.Name = "BarSubItem25"
        '
        'BarButtonItem101
        '
        Me.BarButtonItem101.Caption = "Historis Transaksi"
        Me.BarButtonItem101.Id = 286
        Me.BarButtonItem101.Name = "BarButtonItem101"
        '
        'BarButtonItem127
        '
        Me.BarButtonItem127.Caption = "Historis Delete SN"
        Me.BarButtonItem127.Id = 287
        Me.BarButtonItem127.Name = "BarButtonItem127"
        '
        'BarButtonItem128
        '
        Me.BarButtonItem128.Caption = "Historis Delete Keuangan"
        Me.BarButtonItem128.Id = 288
        Me.BarButtonItem128.Name = "BarButtonItem128"
        '
        'BarButtonItem129
        '
        Me.BarButtonItem129.Caption = "Historis Hutang/Piutang"
        Me.BarButtonItem129.Id = 289
        Me.BarButtonItem129.Name = "BarButtonItem129"
        '
        'BarButtonItem105
        '
        Me.BarButtonItem105.Caption = "Menu Admin"
        Me.BarButtonItem105.Id = 290
        Me.BarButtonItem105.Name = "BarButtonItem105"
        '
        'BarButtonItem198
        '
        Me.BarButtonItem198.Caption = "Menu Administrator"
        Me.BarButtonItem198.Id = 291
        Me.BarButtonItem198.Name = "BarButtonItem198"
        '
        'BarButtonItem170
        '
        Me.BarButtonItem170.Caption = "Tools"
        Me.BarButtonItem170.Id = 292
        Me.BarButtonItem170.Name = "BarButtonItem170"
        '
        'BarButtonItem158
        '
        Me.BarButtonItem158.Caption = "SQL Query"
        Me.BarButtonItem158.Id = 293
        Me.BarButtonItem158.Name = "BarButtonItem158"
        '
        'BarButtonItem76
        '
        Me.BarButtonItem76.Caption = "Generate Kode Verifikasi"
        Me.BarButtonItem76.Id = 294
        Me.BarButtonItem76.Name = "BarButtonItem76"
        '
        'BarButtonItem2
        '
        Me.BarButtonItem2.Caption = "About"
        Me.BarButtonItem2.Id = 295
        Me.BarButtonItem2.Name = "BarButtonItem2"
        '
        'BarButtonItem28
        '
        Me.BarButtonItem28.Caption = "Keluar"
        Me.BarButtonItem28.Id = 296
        Me.BarButtonItem28.Name = "BarButtonItem28"
        '
        'lblUser
        '
        Me.lblUser.Caption = "USER"
        Me.lblUser.Id = 297
        Me.lblUser.Name = "lblUser"
        '
        'lblServer
        '
        Me.lblServer.Caption = "SERVER"
        Me.lblServer.Id = 298
        Me.lblServer.Name = "lblServer"
        '
        'lblCompany
        '
        Me.lblCompany.Caption = "COMPANY"
        Me.lblCompany.Id = 299
        Me.lblCompany.Name = "lblCompany"
        '
        'lblTanggal
        '
        Me.lblTanggal.Caption = "TANGGAL"
        Me.lblTanggal.Id = 300
        Me.lblTanggal.Name = "lblTanggal"
        '
        'L17B
        '
        Me.L17B.Caption = "L17B"
        Me.L17B.Id = 301
        Me.L17B.Name = "L17B"
        '
        'RepositoryItemComboBox1
        '
        Me.RepositoryItemComboBox1.AutoHeight = False
        Me.RepositoryItemComboBox1.Items.AddRange(New Object() {"Indonesian", "English", "Mandarin"})
        Me.RepositoryItemComboBox1.Name = "RepositoryItemComboBox1"
        '
        'MENU1
        '
        Me.MENU1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.groupPersediaan, Me.groupTPersediaan, Me.groupTRefund, Me.groupTStockOpname, Me.RibbonPageGroup8})
        Me.MENU1.Name = "MENU1"
        Me.MENU1.Text = "PERSEDIAAN"
        '
        'groupPersediaan
        '
        Me.groupPersediaan.ItemLinks.Add(Me.M1)
        Me.groupPersediaan.ItemLinks.Add(Me.M2)
        Me.groupPersediaan.ItemLinks.Add(Me.M3)
        Me.groupPersediaan.ItemLinks.Add(Me.M4)
        Me.groupPersediaan.ItemLinks.Add(Me.M5)
        Me.groupPersediaan.ItemLinks.Add(Me.M13)
        Me.groupPersediaan.ItemLinks.Add(Me.BarButtonItem233)
        Me.groupPersediaan.Name = "groupPersediaan"
        Me.groupPersediaan.ShowCaptionButton = False
        Me.groupPersediaan.Text = "Master"
        '
        'groupTPersediaan
        '
        Me.groupTPersediaan.ItemLinks.Add(Me.T2)
        Me.groupTPersediaan.ItemLinks.Add(Me.BarButtonItem197)
        Me.groupTPersediaan.ItemLinks.Add(Me.T20)
        Me.groupTPersediaan.ItemLinks.Add(Me.BarButtonItem231)
        Me.groupTPersediaan.ItemLinks.Add(Me.BarButtonItem227)
        Me.groupTPersediaan.Name = "groupTPersediaan"
        Me.groupTPersediaan.ShowCaptionButton = False
        Me.groupTPersediaan.Text = "Transaksi"
        '
        'groupTRefund
        '
        Me.groupTRefund.ItemLinks.Add(Me.T9)
        Me.groupTRefund.ItemLinks.Add(Me.T10)
        Me.groupTRefund.Name = "groupTRefund"
        Me.groupTRefund.ShowCaptionButton = False
        Me.groupTRefund.Text = "Refund"
        '
        'groupTStockOpname
        '
        Me.groupTStockOpname.ItemLinks.Add(Me.BarButtonItem130)
        Me.groupTStockOpname.Name = "groupTStockOpname"
        Me.groupTStockOpname.ShowCaptionButton = False
        Me.groupTStockOpname.Text = "Stock Opname"
        '
        'RibbonPageGroup8
        '
        Me.RibbonPageGroup8.ItemLinks.Add(Me.BarSubItem1)
        Me.RibbonPageGroup8.ItemLinks.Add(Me.BarButtonItem40)
        Me.RibbonPageGroup8.ItemLinks.Add(Me.BarButtonItem39)
        Me.RibbonPageGroup8.ItemLinks.Add(Me.BarButtonItem8)
        Me.RibbonPageGroup8.ItemLinks.Add(Me.BarButtonItem250)
        Me.RibbonPageGroup8.ItemLinks.Add(Me.BarButtonItem22)
        Me.RibbonPageGroup8.ItemLinks.Add(Me.BarButtonItem23)
        Me.RibbonPageGroup8.ItemLinks.Add(Me.L7)
        Me.RibbonPageGroup8.ItemLinks.Add(Me.BarButtonItem157)
        Me.RibbonPageGroup8.Name = "RibbonPageGroup8"
        Me.RibbonPageGroup8.ShowCaptionButton = False
        Me.RibbonPageGroup8.Text = "Laporan"
        '
        'MENU2
        '
        Me.MENU2.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.groupPembelian, Me.groupTPembelian, Me.RibbonPageGroup9})
        Me.MENU2.Name = "MENU2"
        Me.MENU2.Text = "PEMBELIAN"
        '
        'groupPembelian
        '
        Me.groupPembelian.ItemLinks.Add(Me.M6)
        Me.groupPembelian.ItemLinks.Add(Me.M7)
        Me.groupPembelian.Name = "groupPembelian"
        Me.groupPembelian.ShowCaptionButton = False
        Me.groupPembelian.Text = "Master"
        '
        'groupTPembelian
        '
        Me.groupTPembelian.ItemLinks.Add(Me.T3)
        Me.groupTPembelian.ItemLinks.Add(Me.T4)
        Me.groupTPembelian.ItemLinks.Add(Me.T18)
        Me.groupTPembelian.Name = "groupTPembelian"
        Me.groupTPembelian.ShowCaptionButton = False
        Me.groupTPembelian.Text = "Transaksi"
        '
        'RibbonPageGroup9
        '
        Me.RibbonPageGroup9.ItemLinks.Add(Me.BarSubItem14)
        Me.RibbonPageGroup9.ItemLinks.Add(Me.BarButtonItem103)
        Me.RibbonPageGroup9.Name = "RibbonPageGroup9"
        Me.RibbonPageGroup9.ShowCaptionButton = False
        Me.RibbonPageGroup9.Text = "Laporan"
        '
        'MENU3
        '
        Me.MENU3.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.groupPenjualan, Me.groupTPenjualan, Me.gpTagihan, Me.RibbonPageGroup10})
        Me.MENU3.Name = "MENU3"
        Me.MENU3.Text = "PENJUALAN"
        '
        'groupPenjualan
        '
        Me.groupPenjualan.ItemLinks.Add(Me.M8)
        Me.groupPenjualan.ItemLinks.Add(Me.BarButtonItem82)
        Me.groupPenjualan.ItemLinks.Add(Me.M9)
        Me.groupPenjualan.ItemLinks.Add(Me.M10)
        Me.groupPenjualan.ItemLinks.Add(Me.M14)
        Me.groupPenjualan.ItemLinks.Add(Me.BarButtonItem244)
        Me.groupPenjualan.ItemLinks.Add(Me.BarButtonItem238)
        Me.groupPenjualan.Name = "groupPenjualan"
        Me.groupPenjualan.ShowCaptionButton = False
        Me.groupPenjualan.Text = "Master"
        '
        'groupTPenjualan
        '
        Me.groupTPenjualan.ItemLinks.Add(Me.T5)
        Me.groupTPenjualan.ItemLinks.Add(Me.T25)
        Me.groupTPenjualan.ItemLinks.Add(Me.BarButtonItem80)
        Me.groupTPenjualan.ItemLinks.Add(Me.T6)
        Me.groupTPenjualan.ItemLinks.Add(Me.BarButtonItem146)
        Me.groupTPenjualan.ItemLinks.Add(Me.T19)
        Me.groupTPenjualan.ItemLinks.Add(Me.BarSubItem32)
        Me.groupTPenjualan.ItemLinks.Add(Me.BarSubItem29)
        Me.groupTPenjualan.Name = "groupTPenjualan"
        Me.groupTPenjualan.ShowCaptionButton = False
        Me.groupTPenjualan.Text = "Transaksi"
        '
        'gpTagihan
        '
        Me.gpTagihan.ItemLinks.Add(Me.TF6)
        Me.gpTagihan.Name = "gpTagihan"
        Me.gpTagihan.ShowCaptionButton = False
        Me.gpTagihan.Text = "Tagihan"
        '
        'RibbonPageGroup10
        '
        Me.RibbonPageGroup10.ItemLinks.Add(Me.BarSubItem15)
        Me.RibbonPageGroup10.ItemLinks.Add(Me.BarSubItem2)
        Me.RibbonPageGroup10.ItemLinks.Add(Me.BarSubItem3)
        Me.RibbonPageGroup10.ItemLinks.Add(Me.L22)
        Me.RibbonPageGroup10.ItemLinks.Add(Me.L23)
        Me.RibbonPageGroup10.ItemLinks.Add(Me.L19)
        Me.RibbonPageGroup10.Name = "RibbonPageGroup10"
        Me.RibbonPageGroup10.ShowCaptionButton = False
        Me.RibbonPageGroup10.Text = "Laporan"
        '
        'MENU4
        '
        Me.MENU4.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.groupTRetur, Me.RibbonPageGroup15, Me.RibbonPageGroup18})
        Me.MENU4.Name = "MENU4"
        Me.MENU4.Text = "RETUR"
        '
        'groupTRetur
        '
        Me.groupTRetur.ItemLinks.Add(Me.T7)
        Me.groupTRetur.ItemLinks.Add(Me.T8)
        Me.groupTRetur.ItemLinks.Add(Me.T21)
        Me.groupTRetur.ItemLinks.Add(Me.T22)
        Me.groupTRetur.Name = "groupTRetur"
        Me.groupTRetur.ShowCaptionButton = False
        Me.groupTRetur.Text = "Transaksi"
        '
        'RibbonPageGroup15
        '
        Me.RibbonPageGroup15.ItemLinks.Add(Me.BarButtonItem159)
        Me.RibbonPageGroup15.ItemLinks.Add(Me.BarButtonItem160)
        Me.RibbonPageGroup15.ItemLinks.Add(Me.BarButtonItem155)
        Me.RibbonPageGroup15.ItemLinks.Add(Me.BarButtonItem163)
        Me.RibbonPageGroup15.ItemLinks.Add(Me.BarButtonItem161)
        Me.RibbonPageGroup15.ItemLinks.Add(Me.BarButtonItem162)
        Me.RibbonPageGroup15.ItemLinks.Add(Me.BarButtonItem156)
        Me.RibbonPageGroup15.ItemLinks.Add(Me.BarButtonItem164)
        Me.RibbonPageGroup15.Name = "RibbonPageGroup15"
        Me.RibbonPageGroup15.ShowCaptionButton = False
        Me.RibbonPageGroup15.Text = "Retur Service"
        '
        'RibbonPageGroup18
        '
        Me.RibbonPageGroup18.ItemLinks.Add(Me.BarSubItem16)
        Me.RibbonPageGroup18.ItemLinks.Add(Me.BarSubItem30)
        Me.RibbonPageGroup18.ItemLinks.Add(Me.BarSubItem31)
        Me.RibbonPageGroup18.ItemLinks.Add(Me.BarSubItem33)
        Me.RibbonPageGroup18.ItemLinks.Add(Me.BarSubItem34)
        Me.RibbonPageGroup18.Name = "RibbonPageGroup18"
        Me.RibbonPageGroup18.ShowCaptionButton = False
        Me.RibbonPageGroup18.Text = "Laporan"
        '
        'MENU_SERVICE
        '
        Me.MENU_SERVICE.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup13, Me.groupService, Me.RibbonPageGroup11, Me.RibbonPageGroup16})
        Me.MENU_SERVICE.Name = "MENU_SERVICE"
        Me.MENU_SERVICE.Text = "SERVICE"
        '
        'RibbonPageGroup13
        '
        Me.RibbonPageGroup13.ItemLinks.Add(Me.M15)
        Me.RibbonPageGroup13.Name = "RibbonPageGroup13"
        Me.RibbonPageGroup13.ShowCaptionButton = False
        Me.RibbonPageGroup13.Text = "Master"
        '
        'groupService
        '
        Me.groupService.ItemLinks.Add(Me.TS1)
        Me.groupService.ItemLinks.Add(Me.TS2)
        Me.groupService.ItemLinks.Add(Me.TS3)
        Me.groupService.ItemLinks.Add(Me.TS6)
        Me.groupService.ItemLinks.Add(Me.TS7)
        Me.groupService.ItemLinks.Add(Me.TS8)
        Me.groupService.ItemLinks.Add(Me.TS5)
        Me.groupService.ItemLinks.Add(Me.TS4)
        Me.groupService.ItemLinks.Add(Me.TS4B)
        Me.groupService.ItemLinks.Add(Me.BarButtonItem112)
        Me.groupService.Name = "groupService"
        Me.groupService.ShowCaptionButton = False
        Me.groupService.Text = "Transaksi"
        '
        'RibbonPageGroup11
        '
        Me.RibbonPageGroup11.ItemLinks.Add(Me.BarSubItem21)
        Me.RibbonPageGroup11.ItemLinks.Add(Me.L24)
        Me.RibbonPageGroup11.ItemLinks.Add(Me.BarButtonItem135)
        Me.RibbonPageGroup11.Name = "RibbonPageGroup11"
        Me.RibbonPageGroup11.ShowCaptionButton = False
        Me.RibbonPageGroup11.Text = "Laporan"
        '
        'RibbonPageGroup16
        '
        Me.RibbonPageGroup16.ItemLinks.Add(Me.BarButtonItem136)
        Me.RibbonPageGroup16.ItemLinks.Add(Me.BarButtonItem133)
        Me.RibbonPageGroup16.ItemLinks.Add(Me.BarButtonItem246)
        Me.RibbonPageGroup16.Name = "RibbonPageGroup16"
        Me.RibbonPageGroup16.ShowCaptionButton = False
        Me.RibbonPageGroup16.Text = "Proses"
        '
        'MENU5
        '
        Me.MENU5.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.groupFinance, Me.groupTHutang, Me.groupTPiutang, Me.groupKasBank, Me.RibbonPageGroup12, Me.RibbonPageGroup14, Me.RibbonPageGroup7})
        Me.MENU5.Name = "MENU5"
        Me.MENU5.Text = "KEUANGAN"
        '
        'groupFinance
        '
        Me.groupFinance.ItemLinks.Add(Me.M11)
        Me.groupFinance.Name = "groupFinance"
        Me.groupFinance.ShowCaptionButton = False
        Me.groupFinance.Text = "Master"
        '
        'groupTHutang
        '
        Me.groupTHutang.ItemLinks.Add(Me.T12)
        Me.groupTHutang.ItemLinks.Add(Me.T13)
        Me.groupTHutang.Name = "groupTHutang"
        Me.groupTHutang.ShowCaptionButton = False
        Me.groupTHutang.Text = "Hutang"
        '
        'groupTPiutang
        '
        Me.groupTPiutang.ItemLinks.Add(Me.T15)
        Me.groupTPiutang.ItemLinks.Add(Me.T16)
        Me.groupTPiutang.Name = "groupTPiutang"
        Me.groupTPiutang.ShowCaptionButton = False
        Me.groupTPiutang.Text = "Piutang"
        '
        'groupKasBank
        '
        Me.groupKasBank.ItemLinks.Add(Me.T23)
        Me.groupKasBank.ItemLinks.Add(Me.T24)
        Me.groupKasBank.ItemLinks.Add(Me.BarButtonItem245)
        Me.groupKasBank.Name = "groupKasBank"
        Me.groupKasBank.ShowCaptionButton = False
        Me.groupKasBank.Text = "Kas/Bank"
        '
        'RibbonPageGroup12
        '
        Me.RibbonPageGroup12.ItemLinks.Add(Me.BarButtonItem106)
        Me.RibbonPageGroup12.ItemLinks.Add(Me.BarButtonItem107)
        Me.RibbonPageGroup12.Name = "RibbonPageGroup12"
        Me.RibbonPageGroup12.ShowCaptionButton = False
        Me.RibbonPageGroup12.Text = "Uang Muka"
        '
        'RibbonPageGroup14
        '
        Me.RibbonPageGroup14.ItemLinks.Add(Me.BarButtonItem108)
        Me.RibbonPageGroup14.ItemLinks.Add(Me.BarButtonItem109)
        Me.RibbonPageGroup14.Name = "RibbonPageGroup14"
        Me.RibbonPageGroup14.ShowCaptionButton = False
        Me.RibbonPageGroup14.Text = "Giro"
        '
        'RibbonPageGroup7
        '
        Me.RibbonPageGroup7.ItemLinks.Add(Me.L13)
        Me.RibbonPageGroup7.ItemLinks.Add(Me.L14)
        Me.RibbonPageGroup7.ItemLinks.Add(Me.L15)
        Me.RibbonPageGroup7.ItemLinks.Add(Me.BarSubItem18)
        Me.RibbonPageGroup7.ItemLinks.Add(Me.BarSubItem17)
        Me.RibbonPageGroup7.ItemLinks.Add(Me.L12)
        Me.RibbonPageGroup7.Name = "RibbonPageGroup7"
        Me.RibbonPageGroup7.ShowCaptionButton = False
        Me.RibbonPageGroup7.Text = "Laporan"
        '
        'MENU6
        '
        Me.MENU6.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.groupAwal, Me.groupGenerate, Me.RibbonPageGroup17})
        Me.MENU6.Name = "MENU6"
        Me.MENU6.Text = "AKUNTING"
        '
        'groupAwal
        '
        Me.groupAwal.ItemLinks.Add(Me.T1)
        Me.groupAwal.ItemLinks.Add(Me.T11)
        Me.groupAwal.ItemLinks.Add(Me.T14)
        Me.groupAwal.ItemLinks.Add(Me.BarSubItem13)
        Me.groupAwal.Name = "groupAwal"
        Me.groupAwal.ShowCaptionButton = False
        Me.groupAwal.Text = "Saldo Awal"
        '
        'groupGenerate
        '
        Me.groupGenerate.ItemLinks.Add(Me.T26)
        Me.groupGenerate.Name = "groupGenerate"
        Me.groupGenerate.ShowCaptionButton = False
        Me.groupGenerate.Text = "Generate"
        '
        'RibbonPageGroup17
        '
        Me.RibbonPageGroup17.ItemLinks.Add(Me.L18A)
        Me.RibbonPageGroup17.ItemLinks.Add(Me.L18B)
        Me.RibbonPageGroup17.ItemLinks.Add(Me.BarButtonItem142)
        Me.RibbonPageGroup17.ItemLinks.Add(Me.BarButtonItem222)
        Me.RibbonPageGroup17.ItemLinks.Add(Me.BarButtonItem200)
        Me.RibbonPageGroup17.Name = "RibbonPageGroup17"
        Me.RibbonPageGroup17.ShowCaptionButton = False
        Me.RibbonPageGroup17.Text = "Laba/Rugi"
        '
        'MENU_GL
        '
        Me.MENU_GL.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup19, Me.RibbonPageGroup20, Me.RibbonPageGroup22, Me.RibbonPageGroup23, Me.RibbonPageGroup21})
        Me.MENU_GL.Name = "MENU_GL"
        Me.MENU_GL.Text = "GENERAL LEDGER"
        '
        'RibbonPageGroup19
        '
        Me.RibbonPageGroup19.ItemLinks.Add(Me.BarButtonItem187)
        Me.RibbonPageGroup19.ItemLinks.Add(Me.BarButtonItem210)
        Me.RibbonPageGroup19.ItemLinks.Add(Me.BarButtonItem188)
        Me.RibbonPageGroup19.ItemLinks.Add(Me.BarButtonItem189)
        Me.RibbonPageGroup19.ItemLinks.Add(Me.BarButtonItem209)
        Me.RibbonPageGroup19.Name = "RibbonPageGroup19"
        Me.RibbonPageGroup19.ShowCaptionButton = False
        Me.RibbonPageGroup19.Text = "Master"
        '
        'RibbonPageGroup20
        '
        Me.RibbonPageGroup20.ItemLinks.Add(Me.BarButtonItem191)
        Me.RibbonPageGroup20.ItemLinks.Add(Me.BarButtonItem192)
        Me.RibbonPageGroup20.ItemLinks.Add(Me.BarButtonItem193)
        Me.RibbonPageGroup20.ItemLinks.Add(Me.BarButtonItem194)
        Me.RibbonPageGroup20.ItemLinks.Add(Me.BarButtonItem212)
        Me.RibbonPageGroup20.ItemLinks.Add(Me.BarButtonItem213)
        Me.RibbonPageGroup20.ItemLinks.Add(Me.BarButtonItem223)
        Me.RibbonPageGroup20.Name = "RibbonPageGroup20"
        Me.RibbonPageGroup20.ShowCaptionButton = False
        Me.RibbonPageGroup20.Text = "Transaksi"
        '
        'RibbonPageGroup22
        '
        Me.RibbonPageGroup22.ItemLinks.Add(Me.BarButtonItem207)
        Me.RibbonPageGroup22.Name = "RibbonPageGroup22"
        Me.RibbonPageGroup22.ShowCaptionButton = False
        Me.RibbonPageGroup22.Text = "Posting"
        '
        'RibbonPageGroup23
        '
        Me.RibbonPageGroup23.ItemLinks.Add(Me.BarButtonItem208)
        Me.RibbonPageGroup23.Name = "RibbonPageGroup23"
        Me.RibbonPageGroup23.ShowCaptionButton = False
        Me.RibbonPageGroup23.Text = "Setting"
        '
        'RibbonPageGroup21
        '
        Me.RibbonPageGroup21.ItemLinks.Add(Me.BarSubItem26)
        Me.RibbonPageGroup21.ItemLinks.Add(Me.BarButtonItem78)
        Me.RibbonPageGroup21.Name = "RibbonPageGroup21"
        Me.RibbonPageGroup21.ShowCaptionButton = False
        Me.RibbonPageGroup21.Text = "Laporan"
        '
        'MENU7
        '
        Me.MENU7.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup2, Me.RibbonPageGroup3, Me.RibbonPageGroup4, Me.RibbonPageGroup5, Me.RibbonPageGroup6, Me.grAdmin})
        Me.MENU7.Name = "MENU7"
        Me.MENU7.Text = "UTILITI"
        '
        'RibbonPageGroup2
        '
        Me.RibbonPageGroup2.ItemLinks.Add(Me.UUser)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.ULevel)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.UDesignReport)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.BarButtonItem41)
        Me.RibbonPageGroup2.Name = "RibbonPageGroup2"
        Me.RibbonPageGroup2.ShowCaptionButton = False
        Me.RibbonPageGroup2.Text = "User"
        '
        'RibbonPageGroup3
        '
        Me.RibbonPageGroup3.ItemLinks.Add(Me.BarButtonItem6)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.BarButtonItem67)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.BarButtonItem68)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.BarButtonItem125)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.BarButtonItem126)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.BarEditItem2)
        Me.RibbonPageGroup3.Name = "RibbonPageGroup3"
        Me.RibbonPageGroup3.ShowCaptionButton = False
        Me.RibbonPageGroup3.Text = "Setting"
        '
        'RibbonPageGroup4
        '
        Me.RibbonPageGroup4.ItemLinks.Add(Me.BarButtonItem7)
        Me.RibbonPageGroup4.ItemLinks.Add(Me.BarButtonItem38)
        Me.RibbonPageGroup4.ItemLinks.Add(Me.BarButtonItem218)
        Me.RibbonPageGroup4.ItemLinks.Add(Me.BarButtonItem226)
        Me.RibbonPageGroup4.ItemLinks.Add(Me.BarButtonItem240)
        Me.RibbonPageGroup4.ItemLinks.Add(Me.BarButtonItem77)
        Me.RibbonPageGroup4.Name = "RibbonPageGroup4"
        Me.RibbonPageGroup4.ShowCaptionButton = False
        Me.RibbonPageGroup4.Text = "Data"
        '
        'RibbonPageGroup5
        '
        Me.RibbonPageGroup5.ItemLinks.Add(Me.BarSubItem22)
        Me.RibbonPageGroup5.ItemLinks.Add(Me.BarSubItem23)
        Me.RibbonPageGroup5.ItemLinks.Add(Me.BarSubItem24)
        Me.RibbonPageGroup5.ItemLinks.Add(Me.BarSubItem25)
        Me.RibbonPageGroup5.Name = "RibbonPageGroup5"
        Me.RibbonPageGroup5.ShowCaptionButton = False
        Me.RibbonPageGroup5.Text = "Proses"
        '
        'RibbonPageGroup6
        '
        Me.RibbonPageGroup6.ItemLinks.Add(Me.BarButtonItem101)
        Me.RibbonPageGroup6.ItemLinks.Add(Me.BarButtonItem127)
        Me.RibbonPageGroup6.ItemLinks.Add(Me.BarButtonItem128)
        Me.RibbonPageGroup6.ItemLinks.Add(Me.BarButtonItem129)
        Me.RibbonPageGroup6.Name = "RibbonPageGroup6"
        Me.RibbonPageGroup6.ShowCaptionButton = False
        Me.RibbonPageGroup6.Text = "Historis"
        '
        'grAdmin
        '
        Me.grAdmin.ItemLinks.Add(Me.BarButtonItem105)
        Me.grAdmin.ItemLinks.Add(Me.BarButtonItem198)
        Me.grAdmin.ItemLinks.Add(Me.BarButtonItem170)
        Me.grAdmin.ItemLinks.Add(Me.BarButtonItem158)
        Me.grAdmin.ItemLinks.Add(Me.BarButtonItem76)
        Me.grAdmin.Name = "grAdmin"
        Me.grAdmin.ShowCaptionButton = False
        Me.grAdmin.Text = "Administrator"
        '
        'MenuHelp
        '
        Me.MenuHelp.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1})
        Me.MenuHelp.Name = "MenuHelp"
        Me.MenuHelp.Text = "HELP"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.BarButtonItem2)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.BarButtonItem28)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.ShowCaptionButton = False
        Me.RibbonPageGroup1.Text = "Help"
        '
        'RadialMenu1
        '
        Me.RadialMenu1.ItemLinks.Add(Me.L2)
        Me.RadialMenu1.ItemLinks.Add(Me.L5A)
        Me.RadialMenu1.Name = "RadialMenu1"
        Me.RadialMenu1.Ribbon = Me.RibbonControl
        '
        'RibbonStatusBar
        '
        Me.RibbonStatusBar.ItemLinks.Add(Me.lblUser)
        Me.RibbonStatusBar.ItemLinks.Add(Me.lblServer)
        Me.RibbonStatusBar.ItemLinks.Add(Me.lblCompany)
        Me.RibbonStatusBar.ItemLinks.Add(Me.lblTanggal)
        Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 676)
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.RibbonControl
        Me.RibbonStatusBar.Size = New System.Drawing.Size(1024, 24)
        '
        'XtraTabbedMdiManager1
        '
        Me.XtraTabbedMdiManager1.MdiParent = Me
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        Me.Timer2.Interval = 10000
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = ""
        '
        'DockManager1
        '
        Me.DockManager1.Form = Me
        Me.DockManager1.RootPanels.AddRange(New DevExpress.XtraBars.Docking.DockPanel() {Me.panelContainer1})
        '
        'panelContainer1
        '
        Me.panelContainer1.Controls.Add(Me.DockPanel2)
        Me.panelContainer1.Controls.Add(Me.DockPanel1)
        Me.panelContainer1.Dock = DevExpress.XtraBars.Docking.DockingStyle.Right
        Me.panelContainer1.ID = New System.Guid("5b6a0f52-3c1e-4a8e-9d43-0c2f6b7e91a1")
        Me.panelContainer1.Name = "panelContainer1"
        Me.panelContainer1.OriginalSize = New System.Drawing.Size(250, 200)
        Me.panelContainer1.Size = New System.Drawing.Size(250, 652)
        Me.panelContainer1.Text = "panelContainer1"
        '
        'DockPanel1
        '
        Me.DockPanel1.Controls.Add(Me.DockPanel1_Container)
        Me.DockPanel1.Dock = DevExpress.XtraBars.Docking.DockingStyle.Top
        Me.DockPanel1.ID = New System.Guid("0d7f3b8e-6a21-4c5f-8b9e-2e41c7a5d013")
        Me.DockPanel1.Name = "DockPanel1"
        Me.DockPanel1.OriginalSize = New System.Drawing.Size(250, 180)
        Me.DockPanel1.Size = New System.Drawing.Size(250, 180)
        Me.DockPanel1.Text = "Tema"
        '
        'DockPanel2
        '
        Me.DockPanel2.Controls.Add(Me.DockPanel2_Container)
        Me.DockPanel2.Dock = DevExpress.XtraBars.Docking.DockingStyle.Fill
        Me.DockPanel2.ID = New System.Guid("a3c9e1d4-58b2-47f0-9e6c-71d2b8f4a560")
        Me.DockPanel2.Name = "DockPanel2"
        Me.DockPanel2.OriginalSize = New System.Drawing.Size(250, 472)
        Me.DockPanel2.Size = New System.Drawing.Size(250, 472)
        Me.DockPanel2.Text = "Setting"
        '
        'DockPanel1_Container
        '
        Me.DockPanel1_Container.Controls.Add(Me.gcThemes)
        Me.DockPanel1_Container.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        '
        'gcThemes
        '
        Me.gcThemes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcThemes.Name = "gcThemes"
        '
        'DockPanel2_Container
        '
        Me.DockPanel2_Container.Controls.Add(Me.GroupControl4)
        Me.DockPanel2_Container.Controls.Add(Me.GroupControl2)
        Me.DockPanel2_Container.Controls.Add(Me.GroupControl1)
        Me.DockPanel2_Container.AutoScroll = True
        Me.DockPanel2_Container.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DockPanel2_Container.Name = "DockPanel2_Container"
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.SimpleButton3)
        Me.GroupControl1.Controls.Add(Me.SimpleButton2)
        Me.GroupControl1.Controls.Add(Me.SimpleButton1)
        Me.GroupControl1.Controls.Add(Me.cboSizeMode)
        Me.GroupControl1.Controls.Add(Me.LabelControl4)
        Me.GroupControl1.Controls.Add(Me.picSetting)
        Me.GroupControl1.Location = New System.Drawing.Point(4, 4)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(238, 218)
        Me.GroupControl1.Text = "Wallpaper"
        '
        'picSetting
        '
        Me.picSetting.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
        Me.picSetting.Location = New System.Drawing.Point(8, 22)
        Me.picSetting.Name = "picSetting"
        Me.picSetting.Size = New System.Drawing.Size(222, 130)
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(8, 161)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(40, 13)
        Me.LabelControl4.Text = "Ukuran :"
        '
        'cboSizeMode
        '
        Me.cboSizeMode.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Clip", 0, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Stretch", 1, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Zoom", 2, -1)})
        Me.cboSizeMode.Location = New System.Drawing.Point(60, 158)
        Me.cboSizeMode.Name = "cboSizeMode"
        Me.cboSizeMode.Size = New System.Drawing.Size(170, 20)
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Location = New System.Drawing.Point(8, 186)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(70, 25)
        Me.SimpleButton1.Text = "Pilih..."
        '
        'SimpleButton2
        '
        Me.SimpleButton2.Location = New System.Drawing.Point(84, 186)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(70, 25)
        Me.SimpleButton2.Text = "Simpan"
        '
        'SimpleButton3
        '
        Me.SimpleButton3.Location = New System.Drawing.Point(160, 186)
        Me.SimpleButton3.Name = "SimpleButton3"
        Me.SimpleButton3.Size = New System.Drawing.Size(70, 25)
        Me.SimpleButton3.Text = "Default"
        '
        'GroupControl2
        '
        Me.GroupControl2.Controls.Add(Me.chkHideMenu)
        Me.GroupControl2.Location = New System.Drawing.Point(4, 228)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(238, 52)
        Me.GroupControl2.Text = "Menu"
        '
        'chkHideMenu
        '
        Me.chkHideMenu.Properties.Caption = "Sembunyikan Menu"
        Me.chkHideMenu.Location = New System.Drawing.Point(8, 24)
        Me.chkHideMenu.Name = "chkHideMenu"
        Me.chkHideMenu.Size = New System.Drawing.Size(220, 19)
        '
        'GroupControl4
        '
        Me.GroupControl4.Controls.Add(Me.cmdApplyPassword)
        Me.GroupControl4.Controls.Add(Me.txtKonfirmPass)
        Me.GroupControl4.Controls.Add(Me.txtPassBaru)
        Me.GroupControl4.Controls.Add(Me.txtPassLama)
        Me.GroupControl4.Controls.Add(Me.LabelControl3)
        Me.GroupControl4.Controls.Add(Me.LabelControl2)
        Me.GroupControl4.Controls.Add(Me.LabelControl1)
        Me.GroupControl4.Location = New System.Drawing.Point(4, 286)
        Me.GroupControl4.Name = "GroupControl4"
        Me.GroupControl4.Size = New System.Drawing.Size(238, 140)
        Me.GroupControl4.Text = "Ganti Password"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(8, 30)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(90, 13)
        Me.LabelControl1.Text = "Password Lama"
        '
        'txtPassLama
        '
        Me.txtPassLama.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassLama.Location = New System.Drawing.Point(108, 27)
        Me.txtPassLama.Name = "txtPassLama"
        Me.txtPassLama.Size = New System.Drawing.Size(122, 20)
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(8, 56)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(90, 13)
        Me.LabelControl2.Text = "Password Baru"
        '
        'txtPassBaru
        '
        Me.txtPassBaru.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassBaru.Location = New System.Drawing.Point(108, 53)
        Me.txtPassBaru.Name = "txtPassBaru"
        Me.txtPassBaru.Size = New System.Drawing.Size(122, 20)
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(8, 82)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(90, 13)
        Me.LabelControl3.Text = "Konfirmasi"
        '
        'txtKonfirmPass
        '
        Me.txtKonfirmPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtKonfirmPass.Location = New System.Drawing.Point(108, 79)
        Me.txtKonfirmPass.Name = "txtKonfirmPass"
        Me.txtKonfirmPass.Size = New System.Drawing.Size(122, 20)
        '
        'cmdApplyPassword
        '
        Me.cmdApplyPassword.Location = New System.Drawing.Point(108, 106)
        Me.cmdApplyPassword.Name = "cmdApplyPassword"
        Me.cmdApplyPassword.Size = New System.Drawing.Size(122, 25)
        Me.cmdApplyPassword.Text = "Ganti Password"
        '
        'picMain
        '
        Me.picMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picMain.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
        Me.picMain.Location = New System.Drawing.Point(0, 24)
        Me.picMain.Name = "picMain"
        Me.picMain.Size = New System.Drawing.Size(774, 652)
        '
        'picDummy
        '
        Me.picDummy.Visible = False
        Me.picDummy.Location = New System.Drawing.Point(0, 0)
        Me.picDummy.Name = "picDummy"
        Me.picDummy.Size = New System.Drawing.Size(10, 10)
        '
        'picDummy2
        '
        Me.picDummy2.Visible = False
        Me.picDummy2.Location = New System.Drawing.Point(0, 0)
        Me.picDummy2.Name = "picDummy2"
        Me.picDummy2.Size = New System.Drawing.Size(10, 10)
        '
        'GroupControl3
        '
        Me.GroupControl3.Controls.Add(Me.panelAdministrator)
        Me.GroupControl3.Controls.Add(Me.GroupControl5)
        Me.GroupControl3.Controls.Add(Me.panelMenus)
        Me.GroupControl3.Location = New System.Drawing.Point(150, 100)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(520, 470)
        Me.GroupControl3.Text = "Tools"
        Me.GroupControl3.Visible = False
        '
        'panelMenus
        '
        Me.panelMenus.Controls.Add(Me.HyperLinkEdit1)
        Me.panelMenus.Controls.Add(Me.SimpleButton4)
        Me.panelMenus.Controls.Add(Me.SimpleButton5)
        Me.panelMenus.Controls.Add(Me.RadioGroup1)
        Me.panelMenus.Location = New System.Drawing.Point(8, 24)
        Me.panelMenus.Name = "panelMenus"
        Me.panelMenus.Size = New System.Drawing.Size(504, 150)
        '
        'RadioGroup1
        '
        Me.RadioGroup1.Location = New System.Drawing.Point(8, 8)
        Me.RadioGroup1.Name = "RadioGroup1"
        Me.RadioGroup1.Properties.Columns = 1
        Me.RadioGroup1.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Hitung Ulang HPP"), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Hitung Ulang Harga Modal Retur Jual"), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Hitung Ulang Semua Stock IMEI"), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Fix IMEI di Ganti Service Pelanggan")})
        Me.RadioGroup1.Size = New System.Drawing.Size(488, 100)
        '
        'SimpleButton5
        '
        Me.SimpleButton5.Location = New System.Drawing.Point(8, 116)
        Me.SimpleButton5.Name = "SimpleButton5"
        Me.SimpleButton5.Size = New System.Drawing.Size(100, 25)
        Me.SimpleButton5.Text = "Proses"
        '
        'SimpleButton4
        '
        Me.SimpleButton4.Location = New System.Drawing.Point(114, 116)
        Me.SimpleButton4.Name = "SimpleButton4"
        Me.SimpleButton4.Size = New System.Drawing.Size(100, 25)
        Me.SimpleButton4.Text = "Tutup"
        '
        'HyperLinkEdit1
        '
        Me.HyperLinkEdit1.EditValue = "Administrator"
        Me.HyperLinkEdit1.Location = New System.Drawing.Point(380, 118)
        Me.HyperLinkEdit1.Name = "HyperLinkEdit1"
        Me.HyperLinkEdit1.Size = New System.Drawing.Size(116, 20)
        '
        'GroupControl5
        '
        Me.GroupControl5.Controls.Add(Me.SimpleButton6)
        Me.GroupControl5.Controls.Add(Me.TextEdit1)
        Me.GroupControl5.Controls.Add(Me.LabelControl5)
        Me.GroupControl5.Location = New System.Drawing.Point(8, 180)
        Me.GroupControl5.Name = "GroupControl5"
        Me.GroupControl5.Size = New System.Drawing.Size(504, 60)
        Me.GroupControl5.Text = "Password Administrator"
        Me.GroupControl5.Visible = False
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(8, 31)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(70, 13)
        Me.LabelControl5.Text = "Password :"
        '
        'TextEdit1
        '
        Me.TextEdit1.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextEdit1.Location = New System.Drawing.Point(90, 28)
        Me.TextEdit1.Name = "TextEdit1"
        Me.TextEdit1.Size = New System.Drawing.Size(200, 20)
        '
        'SimpleButton6
        '
        Me.SimpleButton6.Location = New System.Drawing.Point(300, 25)
        Me.SimpleButton6.Name = "SimpleButton6"
        Me.SimpleButton6.Size = New System.Drawing.Size(80, 25)
        Me.SimpleButton6.Text = "Tutup"
        '
        'panelAdministrator
        '
        Me.panelAdministrator.Controls.Add(Me.SimpleButton7)
        Me.panelAdministrator.Controls.Add(Me.SimpleButton8)
        Me.panelAdministrator.Controls.Add(Me.cboMenuServiceLama)
        Me.panelAdministrator.Controls.Add(Me.LabelControl18)
        Me.panelAdministrator.Controls.Add(Me.txtNamaGD)
        Me.panelAdministrator.Controls.Add(Me.txtGD)
        Me.panelAdministrator.Controls.Add(Me.LabelControl17)
        Me.panelAdministrator.Controls.Add(Me.cboAD1)
        Me.panelAdministrator.Controls.Add(Me.LabelControl7)
        Me.panelAdministrator.Controls.Add(Me.cboAD2)
        Me.panelAdministrator.Controls.Add(Me.LabelControl8)
        Me.panelAdministrator.Controls.Add(Me.cboAD3)
        Me.panelAdministrator.Controls.Add(Me.LabelControl11)
        Me.panelAdministrator.Controls.Add(Me.cboAD4)
        Me.panelAdministrator.Controls.Add(Me.LabelControl13)
        Me.panelAdministrator.Controls.Add(Me.cboAD5)
        Me.panelAdministrator.Controls.Add(Me.LabelControl15)
        Me.panelAdministrator.Controls.Add(Me.cboAD6)
        Me.panelAdministrator.Controls.Add(Me.LabelControl20)
        Me.panelAdministrator.Controls.Add(Me.cboAD7)
        Me.panelAdministrator.Controls.Add(Me.LabelControl22)
        Me.panelAdministrator.Controls.Add(Me.cboAD8)
        Me.panelAdministrator.Controls.Add(Me.LabelControl24)
        Me.panelAdministrator.Controls.Add(Me.cboAD9)
        Me.panelAdministrator.Controls.Add(Me.LabelControl26)
        Me.panelAdministrator.Controls.Add(Me.cboAD10)
        Me.panelAdministrator.Controls.Add(Me.LabelControl28)
        Me.panelAdministrator.Controls.Add(Me.cboAD11)
        Me.panelAdministrator.Controls.Add(Me.LabelControl30)
        Me.panelAdministrator.Controls.Add(Me.cboAD12)
        Me.panelAdministrator.Controls.Add(Me.LabelControl32)
        Me.panelAdministrator.Controls.Add(Me.cboAD13)
        Me.panelAdministrator.Controls.Add(Me.LabelControl34)
        Me.panelAdministrator.Controls.Add(Me.cboAD14)
        Me.panelAdministrator.Controls.Add(Me.LabelControl36)
        Me.panelAdministrator.Location = New System.Drawing.Point(8, 180)
        Me.panelAdministrator.Name = "panelAdministrator"
        Me.panelAdministrator.Size = New System.Drawing.Size(504, 282)
        Me.panelAdministrator.Visible = False
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(8, 11)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(40, 13)
        Me.LabelControl7.Text = "AD1 :"
        '
        'cboAD1
        '
        Me.cboAD1.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("0", 0, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("1", 1, -1)})
        Me.cboAD1.Location = New System.Drawing.Point(60, 8)
        Me.cboAD1.Name = "cboAD1"
        Me.cboAD1.Size = New System.Drawing.Size(180, 20)
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(8, 37)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(40, 13)
        Me.LabelControl8.Text = "AD2 :"
        '
        'cboAD2
        '
        Me.cboAD2.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("0", 0, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("1", 1, -1)})
        Me.cboAD2.Location = New System.Drawing.Point(60, 34)
        Me.cboAD2.Name = "cboAD2"
        Me.cboAD2.Size = New System.Drawing.Size(180, 20)
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(8, 63)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(40, 13)
        Me.LabelControl11.Text = "AD3 :"
        '
        'cboAD3
        '
        Me.cboAD3.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("0", 0, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("1", 1, -1)})
        Me.cboAD3.Location = New System.Drawing.Point(60, 60)
        Me.cboAD3.Name = "cboAD3"
        Me.cboAD3.Size = New System.Drawing.Size(180, 20)
        '
        'LabelControl13
        '
        Me.LabelControl13.Location = New System.Drawing.Point(8, 89)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(40, 13)
        Me.LabelControl13.Text = "AD4 :"
        '
        'cboAD4
        '
        Me.cboAD4.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("0", 0, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("1", 1, -1)})
        Me.cboAD4.Location = New System.Drawing.Point(60, 86)
        Me.cboAD4.Name = "cboAD4"
        Me.cboAD4.Size = New System.Drawing.Size(180, 20)
        '
        'LabelControl15
        '
        Me.LabelControl15.Location = New System.Drawing.Point(8, 115)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(40, 13)
        Me.LabelControl15.Text = "AD5 :"
        '
        'cboAD5
        '
        Me.cboAD5.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("0", 0, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("1", 1, -1)})
        Me.cboAD5.Location = New System.Drawing.Point(60, 112)
        Me.cboAD5.Name = "cboAD5"
        Me.cboAD5.Size = New System.Drawing.Size(180, 20)
        '
        'LabelControl20
        '
        Me.LabelControl20.Location = New System.Drawing.Point(8, 141)
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Size = New System.Drawing.Size(40, 13)
        Me.LabelControl20.Text = "AD6 :"
        '
        'cboAD6
        '
        Me.cboAD6.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("0", 0, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("1", 1, -1)})
        Me.cboAD6.Location = New System.Drawing.Point(60, 138)
        Me.cboAD6.Name = "cboAD6"
        Me.cboAD6.Size = New System.Drawing.Size(180, 20)
        '
        'LabelControl22
        '
        Me.LabelControl22.Location = New System.Drawing.Point(8, 167)
        Me.LabelControl22.Name = "LabelControl22"
        Me.LabelControl22.Size = New System.Drawing.Size(40, 13)
        Me.LabelControl22.Text = "AD7 :"
        '
        'cboAD7
        '
        Me.cboAD7.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("0", 0, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("1", 1, -1)})
        Me.cboAD7.Location = New System.Drawing.Point(60, 164)
        Me.cboAD7.Name = "cboAD7"
        Me.cboAD7.Size = New System.Drawing.Size(180, 20)
        '
        'LabelControl24
        '
        Me.LabelControl24.Location = New System.Drawing.Point(258, 11)
        Me.LabelControl24.Name = "LabelControl24"
        Me.LabelControl24.Size = New System.Drawing.Size(40, 13)
        Me.LabelControl24.Text = "AD8 :"
        '
        'cboAD8
        '
        Me.cboAD8.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("0", 0, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("1", 1, -1)})
        Me.cboAD8.Location = New System.Drawing.Point(310, 8)
        Me.cboAD8.Name = "cboAD8"
        Me.cboAD8.Size = New System.Drawing.Size(180, 20)
        '
        'LabelControl26
        '
        Me.LabelControl26.Location = New System.Drawing.Point(258, 37)
        Me.LabelControl26.Name = "LabelControl26"
        Me.LabelControl26.Size = New System.Drawing.Size(40, 13)
        Me.LabelControl26.Text = "AD9 :"
        '
        'cboAD9
        '
        Me.cboAD9.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("0", 0, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("1", 1, -1)})
        Me.cboAD9.Location = New System.Drawing.Point(310, 34)
        Me.cboAD9.Name = "cboAD9"
        Me.cboAD9.Size = New System.Drawing.Size(180, 20)
        '
        'LabelControl28
        '
        Me.LabelControl28.Location = New System.Drawing.Point(258, 63)
        Me.LabelControl28.Name = "LabelControl28"
        Me.LabelControl28.Size = New System.Drawing.Size(40, 13)
        Me.LabelControl28.Text = "AD10 :"
        '
        'cboAD10
        '
        Me.cboAD10.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("0", 0, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("1", 1, -1)})
        Me.cboAD10.Location = New System.Drawing.Point(310, 60)
        Me.cboAD10.Name = "cboAD10"
        Me.cboAD10.Size = New System.Drawing.Size(180, 20)
        '
        'LabelControl30
        '
        Me.LabelControl30.Location = New System.Drawing.Point(258, 89)
        Me.LabelControl30.Name = "LabelControl30"
        Me.LabelControl30.Size = New System.Drawing.Size(40, 13)
        Me.LabelControl30.Text = "AD11 :"
        '
        'cboAD11
        '
        Me.cboAD11.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("0", 0, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("1", 1, -1)})
        Me.cboAD11.Location = New System.Drawing.Point(310, 86)
        Me.cboAD11.Name = "cboAD11"
        Me.cboAD11.Size = New System.Drawing.Size(180, 20)
        '
        'LabelControl32
        '
        Me.LabelControl32.Location = New System.Drawing.Point(258, 115)
        Me.LabelControl32.Name = "LabelControl32"
        Me.LabelControl32.Size = New System.Drawing.Size(40, 13)
        Me.LabelControl32.Text = "AD12 :"
        '
        'cboAD12
        '
        Me.cboAD12.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("0", 0, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("1", 1, -1)})
        Me.cboAD12.Location = New System.Drawing.Point(310, 112)
        Me.cboAD12.Name = "cboAD12"
        Me.cboAD12.Size = New System.Drawing.Size(180, 20)
        '
        'LabelControl34
        '
        Me.LabelControl34.Location = New System.Drawing.Point(258, 141)
        Me.LabelControl34.Name = "LabelControl34"
        Me.LabelControl34.Size = New System.Drawing.Size(40, 13)
        Me.LabelControl34.Text = "AD13 :"
        '
        'cboAD13
        '
        Me.cboAD13.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("0", 0, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("1", 1, -1)})
        Me.cboAD13.Location = New System.Drawing.Point(310, 138)
        Me.cboAD13.Name = "cboAD13"
        Me.cboAD13.Size = New System.Drawing.Size(180, 20)
        '
        'LabelControl36
        '
        Me.LabelControl36.Location = New System.Drawing.Point(258, 167)
        Me.LabelControl36.Name = "LabelControl36"
        Me.LabelControl36.Size = New System.Drawing.Size(40, 13)
        Me.LabelControl36.Text = "AD14 :"
        '
        'cboAD14
        '
        Me.cboAD14.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("0", 0, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("1", 1, -1)})
        Me.cboAD14.Location = New System.Drawing.Point(310, 164)
        Me.cboAD14.Name = "cboAD14"
        Me.cboAD14.Size = New System.Drawing.Size(180, 20)
        '
        'LabelControl17
        '
        Me.LabelControl17.Location = New System.Drawing.Point(8, 197)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(80, 13)
        Me.LabelControl17.Text = "Gudang Toko :"
        '
        'txtGD
        '
        Me.txtGD.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtGD.Location = New System.Drawing.Point(110, 194)
        Me.txtGD.Name = "txtGD"
        Me.txtGD.Size = New System.Drawing.Size(90, 20)
        '
        'txtNamaGD
        '
        Me.txtNamaGD.Properties.ReadOnly = True
        Me.txtNamaGD.Location = New System.Drawing.Point(206, 194)
        Me.txtNamaGD.Name = "txtNamaGD"
        Me.txtNamaGD.Size = New System.Drawing.Size(234, 20)
        '
        'LabelControl18
        '
        Me.LabelControl18.Location = New System.Drawing.Point(8, 223)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(100, 13)
        Me.LabelControl18.Text = "Menu Service Lama :"
        '
        'cboMenuServiceLama
        '
        Me.cboMenuServiceLama.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Tidak", 0, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Ya", 1, -1)})
        Me.cboMenuServiceLama.Location = New System.Drawing.Point(110, 220)
        Me.cboMenuServiceLama.Name = "cboMenuServiceLama"
        Me.cboMenuServiceLama.Size = New System.Drawing.Size(90, 20)
        '
        'SimpleButton8
        '
        Me.SimpleButton8.Location = New System.Drawing.Point(8, 248)
        Me.SimpleButton8.Name = "SimpleButton8"
        Me.SimpleButton8.Size = New System.Drawing.Size(100, 25)
        Me.SimpleButton8.Text = "Simpan"
        '
        'SimpleButton7
        '
        Me.SimpleButton7.Location = New System.Drawing.Point(114, 248)
        Me.SimpleButton7.Name = "SimpleButton7"
        Me.SimpleButton7.Size = New System.Drawing.Size(100, 25)
        Me.SimpleButton7.Text = "Tutup"
        '
        'frmUtama
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 700)
        Me.Controls.Add(Me.GroupControl3)
        Me.Controls.Add(Me.picMain)
        Me.Controls.Add(Me.picDummy)
        Me.Controls.Add(Me.picDummy2)
        Me.Controls.Add(Me.panelContainer1)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.RibbonControl)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.Name = "frmUtama"
        Me.Ribbon = Me.RibbonControl
        Me.StatusBar = Me.RibbonStatusBar
        Me.Text = ".:: TRADING ::."
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.panelMenus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.panelAdministrator, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMain.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDummy.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDummy2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSetting.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboSizeMode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboMenuServiceLama.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboAD1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboAD2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboAD3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboAD4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboAD5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboAD6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboAD7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboAD8.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboAD9.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboAD10.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboAD11.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboAD12.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboAD13.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboAD14.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkHideMenu.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadioGroup1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HyperLinkEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaGD.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGD.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ToolbarImageList2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageEditForm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents txtKonfirmPass As System.Windows.Forms.TextBox
    Friend WithEvents txtPassBaru As System.Windows.Forms.TextBox
    Friend WithEvents txtPassLama As System.Windows.Forms.TextBox
    Friend WithEvents RibbonControl As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents groupTPersediaan As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents ToolbarImageList2 As DevExpress.Utils.ImageCollection
    Friend WithEvents ApplicationMenu1 As DevExpress.XtraBars.Ribbon.ApplicationMenu
    Friend WithEvents T2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents MENU7 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents MenuHelp As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents picMain As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents picDummy As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents UUser As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ULevel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents UDesignReport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup3 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents T3 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents T4 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents T5 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents T6 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents groupTPembelian As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents groupTPenjualan As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents T7 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents T8 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents T9 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents T10 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents groupTRetur As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents groupTRefund As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanel2 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel2_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents DockPanel1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents gcThemes As DevExpress.XtraBars.Ribbon.GalleryControl
    Friend WithEvents GalleryControlClient1 As DevExpress.XtraBars.Ribbon.GalleryControlClient
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents picSetting As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents panelContainer1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents chkHideMenu As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents GroupControl4 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents cmdApplyPassword As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblTanggal As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents T18 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents T19 As DevExpress.XtraBars.BarButtonItem
End Class
