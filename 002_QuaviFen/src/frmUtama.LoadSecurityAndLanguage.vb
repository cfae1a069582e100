' Prepares the main ribbon window when it loads. A trial install is held to 14 days, counted from
' a start date stored both in MSYSTEM and in per-machine settings, with the two copies kept in
' step. The load then builds the MySQL connection string from saved settings and adds missing
' MSYSTEM columns. Menu visibility is set in layers: level rights from MLEVEL come first, then
' MSYSTEM feature flags, then office-specific hiding, so a later layer wins over an earlier one
' for the same item. The rest of the file covers the session row in MKOMPUTER, branch selection,
' theme, status captions, caption translation and two small ribbon handlers.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraPrinting
Imports DevExpress.Printing.Core
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports MySql.Data.MySqlClient


Partial Public Class frmUtama
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Every step reads or writes the database or saved settings, so the order matters: each value
    ''' is decided before it is used. sToko is set before GetAttributToko. ReadSecurity runs before
    ''' the feature-flag blocks, which can override it.
    ''' </summary>
    Private Sub frmUtama_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sKoneksi As String

        ' Trial check. When the program stops here, none of the setup below runs.
        If bTrial Then
            ' The information_schema lookup serves as a test for whether the column exists. When
            ' no match is found, TGL_MULAI is added and stamped with today, so the trial clock
            ' starts on the first run against this database.
            If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & MySqlHelper.EscapeString(GetSetting(sID & CL, "Database", "Database", "") & "") & "' AND TABLE_NAME='MSYSTEM' AND COLUMN_NAME='TGL_MULAI'") Then ExecuteSQL("ALTER TABLE MSYSTEM ADD (TGL_MULAI DATETIME DEFAULT NULL)") : ExecuteSQL("UPDATE MSYSTEM SET TGL_MULAI='" & Now.ToString("yyyy/MM/dd") & "'")

            ' The machine-side copy of the start date is stored in settings under sID &
            ' CommandLineArgs(0). It is seeded with today only when empty.
            If GetSetting(sID & CommandLineArgs(0), "Database", "Date", "") = "" Then SaveSetting(sID & CommandLineArgs(0), "Database", "Date", Format(Now, "yyyy/MM/dd"))

            ' Both copies are read back as Date values so they can be compared and ordered.
            Dim dDateReg As Date = GetFieldValue("MSYSTEM", "", "TGL_MULAI", "")
            Dim dDateLoc As Date = GetSetting(sID & CommandLineArgs(0), "Database", "Date", "")

            ' The two dates are compared as yyyy/MM/dd text, so only the day counts and
            ' time-of-day is ignored.
            If dDateReg.ToString("yyyy/MM/dd") <> dDateLoc.ToString("yyyy/MM/dd") Then
                ' The earlier date wins and is copied to the other store. This way, resetting
                ' either the database or the machine setting cannot restart the trial.
                If dDateReg < dDateLoc Then
                    SaveSetting(sID & CommandLineArgs(0), "Database", "Date", Format(dDateReg, "yyyy/MM/dd"))
                Else
                    ExecuteSQL("UPDATE MSYSTEM SET TGL_MULAI='" & dDateLoc.ToString("yyyy/MM/dd") & "'")
                End If

            End If

            ' Days left is 14 minus the whole days since the stored start. For example, a start 10
            ' days ago shows "4 DAY LEFT", and day 14 shows 0.
            Me.Text = ".:: " & sKANTOR.ToString & ".TRADING.TRIAL [" & (14 - DateDiff("d", CDate(GetSetting(sID & CommandLineArgs(0), "Database", "Date", "")).ToString("yyyy/MM/dd"), Now.ToString("yyyy/MM/dd"))) & " DAY LEFT" & "] ::."

            ' The program ends only when more than 14 days have passed. So it still runs on day
            ' 14, and on day 15 it shows the message and ends.
            If DateDiff("d", CDate(GetSetting(sID & CommandLineArgs(0), "Database", "Date", "")).ToString("yyyy/MM/dd"), Now.ToString("yyyy/MM/dd")) > 14 Then
                MsgBox("Terima kasih telah menggunakan program trial kami." & vbCrLf & "Supaya bisa menggunakan program ini untuk seterusnya, harap menghubungi marketing kami untuk mendapatkan Kode Lisensi.", vbInformation, "Perhatian")
                End
            End If
        End If

        ' The connection string comes from settings under sID & CL, not sID & CommandLineArgs(0).
        ' Port defaults to 3306, and the stored password is passed through Decrypt_Word before
        ' use.
        sKoneksi = ""
        sKoneksi = "Server=" & GetSetting(sID & CL, "Database", "Server", "") & ";"
        sKoneksi = sKoneksi & "Port=" & GetSetting(sID & CL, "Database", "Port", "3306") & ";"
        sKoneksi = sKoneksi & "User ID=" & GetSetting(sID & CL, "Database", "User", "") & ";"
        sKoneksi = sKoneksi & "Password=" & Decrypt_Word(GetSetting(sID & CL, "Database", "Password", "")) & ";"
        sKoneksi = sKoneksi & "Database=" & GetSetting(sID & CL, "Database", "Database", "") & ""
        CONNECTION_STRING = sKoneksi

        ' CEKDATABASE is created as VARCHAR(1) and set to 0 when missing, so the check below has a
        ' value to read.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & MySqlHelper.EscapeString(GetSetting(sID & CL, "Database", "Database", "") & "") & "' AND TABLE_NAME='MSYSTEM' AND COLUMN_NAME='CEKDATABASE'") Then ExecuteSQL("ALTER TABLE MSYSTEM ADD (CEKDATABASE VARCHAR(1) DEFAULT NULL)") : ExecuteSQL("UPDATE MSYSTEM SET CEKDATABASE=0")

        ' Any value other than "1", including NULL, counts as not yet checked.
        If GetFieldValue("MSYSTEM", "", "CEKDATABASE", "").ToString <> "1" Then
            ' In a single-line If, both colon-separated statements belong to the Then branch.
            ' CekDatabase runs once and the flag is then set to '1'. When bONLINE is True, neither
            ' runs and the flag stays unset.
            If Not bONLINE Then CekDatabase() : ExecuteSQL("UPDATE MSYSTEM SET CEKDATABASE='1'")
        End If
        ' ReadSecurity applies MLEVEL rights here. The AD-flag blocks after it overwrite
        ' visibility for the items they touch.
        CekDatabase2() : ReadSecurity() : CekVersi()
        ' Flags AD7 through AD13 are compared as text with "1". NULL or any other value hides the
        ' related items.
        If GetFieldValue("MSYSTEM", "", "AD7", "").ToString = "1" Then
            bMenuLogistik = True : BarButtonItem227.Visibility = BarItemVisibility.Always : BarButtonItem228.Visibility = BarItemVisibility.Always : BarButtonItem229.Visibility = BarItemVisibility.Always
        Else
            bMenuLogistik = False : BarButtonItem227.Visibility = BarItemVisibility.Never : BarButtonItem228.Visibility = BarItemVisibility.Never : BarButtonItem229.Visibility = BarItemVisibility.Never
        End If

        If GetFieldValue("MSYSTEM", "", "AD8", "").ToString = "1" Then
            BarButtonItem231.Visibility = BarItemVisibility.Always : BarButtonItem232.Visibility = BarItemVisibility.Always
        Else
            BarButtonItem231.Visibility = BarItemVisibility.Never : BarButtonItem232.Visibility = BarItemVisibility.Never
        End If

        If GetFieldValue("MSYSTEM", "", "AD9", "").ToString = "1" Then
            M13.Visibility = BarItemVisibility.Always : BarButtonItem233.Visibility = BarItemVisibility.Always
        Else
            M13.Visibility = BarItemVisibility.Never : BarButtonItem233.Visibility = BarItemVisibility.Never
        End If

        If GetFieldValue("MSYSTEM", "", "AD10", "").ToString = "1" Then
            BarButtonItem236.Visibility = BarItemVisibility.Always
        Else
            BarButtonItem236.Visibility = BarItemVisibility.Never
        End If

        If GetFieldValue("MSYSTEM", "", "AD12", "").ToString = "1" Then
            BarButtonItem238.Visibility = BarItemVisibility.Always
        Else
            BarButtonItem238.Visibility = BarItemVisibility.Never
        End If

        If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
            BarButtonItem244.Visibility = BarItemVisibility.Always
        Else
            BarButtonItem244.Visibility = BarItemVisibility.Never
        End If

        ' For the S3 office, further items and groups are hidden. This runs after the AD9 block,
        ' so M13 stays hidden here whatever AD9 says.
        If sKANTOR = eKANTOR.S3 Then
            M13.Visibility = BarItemVisibility.Never : M14.Visibility = BarItemVisibility.Never : T25.Visibility = BarItemVisibility.Never : BarButtonItem146.Visibility = BarItemVisibility.Never
            groupTStockOpname.Visible = False
            L12.Visibility = BarItemVisibility.Never
            L16A.Visibility = BarItemVisibility.Never : L16B.Visibility = BarItemVisibility.Never
            L17A.Visibility = BarItemVisibility.Never : L17B.Visibility = BarItemVisibility.Never

            T23.Visibility = BarItemVisibility.Never : T24.Visibility = BarItemVisibility.Never
            groupKasBank.Visible = False
            ' BarButtonItem142 is set again from AD4 further down, and that later setting is the
            ' one that remains.
            BarButtonItem129.Visibility = BarItemVisibility.Never : BarButtonItem142.Visibility = BarItemVisibility.Never
        End If

        ' Any earlier row for this computer and user is removed first, so each login leaves one
        ' MKOMPUTER row per computer-user pair.
        ExecuteSQL("DELETE FROM MKOMPUTER WHERE KOMPUTER='" & My.Computer.Name & "' AND USER_ID='" & MySqlHelper.EscapeString(sUserName & "") & "' ")
        RANDOM_ID = GetRandom_ID()
        ' When the generated id is already in MKOMPUTER, "-2" is appended once before the insert.
        If bValidFieldValue("MKOMPUTER", "RANDOM_ID='" & RANDOM_ID & "'") Then
            RANDOM_ID = RANDOM_ID & "-2"
        End If
        ExecuteSQL("INSERT INTO MKOMPUTER(KOMPUTER,USER_ID,RANDOM_ID) VALUES ('" & My.Computer.Name & "','" & MySqlHelper.EscapeString(sUserName & "") & "','" & RANDOM_ID & "')")

        ' Here a value of 0 turns the feature on: AD2 = 0 enables points and shows BarSubItem32.
        ' This is the opposite sense from the AD7–AD13 flags.
        If CInt(GetFieldValue("MSYSTEM", "", "AD2", "")) = 0 Then
            bAdaPoin = True : BarSubItem32.Visibility = BarItemVisibility.Always
        Else
            bAdaPoin = False : BarSubItem32.Visibility = BarItemVisibility.Never
        End If

        If CInt(GetFieldValue("MSYSTEM", "", "AD6", "")) = 0 Then
            BarButtonItem200.Visibility = BarItemVisibility.Never
        Else
            BarButtonItem200.Visibility = BarItemVisibility.Always
        End If

        ' IFNULL(AD4,1) makes NULL count as 1, so both buttons stay hidden unless AD4 is
        ' explicitly 0.
        If CInt(GetFieldValue("MSYSTEM", "", "IFNULL(AD4,1)", "")) = 0 Then
            BarButtonItem142.Visibility = BarItemVisibility.Always : BarButtonItem222.Visibility = BarItemVisibility.Always
        Else
            BarButtonItem142.Visibility = BarItemVisibility.Never : BarButtonItem222.Visibility = BarItemVisibility.Never
        End If

        ' Multi-branch mode decides sToko. A TIPE_USER of 0 or NULL gives access to all branches
        ' as "00". Any other type is tied to the user's CABANG, which defaults to "00".
        If GetFieldValue("MSYSTEM", "", "MULTI_CABANG", "").ToString = "1" Then
            BarButtonItem126.Visibility = BarItemVisibility.Always
            bMultiCabang = True
            If GetFieldValue("MLOGIN", "UID='" & MySqlHelper.EscapeString(sUserName & "") & "'", "IFNULL(TIPE_USER,'0')", "").ToString = "0" Then
                bAdaToko = True : sToko = "00"
            Else
                bAdaToko = False : sToko = GetFieldValue("MLOGIN", "UID='" & MySqlHelper.EscapeString(sUserName & "") & "'", "IFNULL(CABANG,'00')", "").ToString
            End If
            ' ADMINISTRATOR always gets all branches, whatever its MLOGIN row says.
            If sUserName.ToUpper = "ADMINISTRATOR" Then bAdaToko = True : sToko = "00"

        Else
            BarButtonItem126.Visibility = BarItemVisibility.Never
            ' Without multi-branch mode, everyone works on branch "00".
            bMultiCabang = False : bAdaToko = False : sToko = "00"
        End If


        'PENGATURAN TEMA APLIKASI<
        If GetSetting(sID & CommandLineArgs(0), "Setup", "TemaStandar", "0") = "1" Then
            ' With the standard theme, form skins are off and both theme buttons are disabled.
            DevExpress.Skins.SkinManager.DisableFormSkins()
            SimpleButton1.Enabled = False : SimpleButton2.Enabled = False
        Else
            ' The bonus skins are registered before the gallery is filled, so they appear in
            ' gcThemes. The saved sThemes style is then applied.
            DevExpress.UserSkins.BonusSkins.Register()
            DevExpress.XtraBars.Helpers.SkinHelper.InitSkinGallery(gcThemes, True)
            DevExpress.LookAndFeel.UserLookAndFeel.Default.SetSkinStyle(sThemes)
            SimpleButton1.Enabled = True : SimpleButton2.Enabled = True
        End If
        '>PENGATURAN TEMA APLIKASI

        chkHideMenu.Checked = CBool(GetFieldValue("MLOGIN", "UID='" & MySqlHelper.EscapeString(sUserName & "") & "'", "HIDE_MENU", ""))

        ' The status bar shows the user name with the level in brackets. The server text comes
        ' from the same settings used for the connection.
        lblUser.Caption = sUserName & " [" & iLevelUser & "]"
        lblServer.Caption = "SERVER : " & GetSetting(sID & CL, "Database", "Server", "").ToUpper & " | DATABASE : " & GetSetting(sID & CL, "Database", "Database", "").ToUpper & " | CPU NAME : " & My.Computer.Name & " | LU : " & frmLogin.tglUpdate.DateTime.ToString("dd.MM.yy HH:mm")
        ' The date comes from CURDATE() on the database server, not from the local clock.
        lblTanggal.Caption = "Server Date : " & GetFieldValue("DUAL", "", "CURDATE()", "").ToString
        ' IFNULL(AD5,1) makes NULL take the Else path. AD5 = 0 names the company, or the machine's
        ' GD_TOKO warehouse when that setting is present.
        If CInt(GetFieldValue("MSYSTEM", "", "IFNULL(AD5,1)", "")) = 0 Then
            If GetSetting(sID & CommandLineArgs(0), "Setup", "GD_TOKO", "") = "" Then
                lblCompany.Caption = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString
            Else
                lblCompany.Caption = GetFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(GetSetting(sID & CommandLineArgs(0), "Setup", "GD_TOKO", "") & "") & "'", "NAMA", "").ToString
            End If
        Else
            ' With AD5 not 0, a user limited to one branch sees that branch's name from MCABANG.
            ' Everyone else sees the company name.
            If bMultiCabang And Not bAdaToko Then
                lblCompany.Caption = GetFieldValue("MCABANG", "KODE='" & MySqlHelper.EscapeString(sToko & "") & "'", "NAMA", "").ToString
            Else
                lblCompany.Caption = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString
            End If
        End If

        GetAttributToko(sToko)
        CreateLogo()
        cboSizeMode.SelectedIndex = 0

        ' For a trial install, this is skipped, so the "DAY LEFT" title set earlier stays.
        If Not bTrial Then Me.Text = ".:: " & sKANTOR.ToString & ".TRADING ::."

        ' For the ExpDate version, the title shows the expiry date taken from the decrypted
        ' Licensed/ID2 setting. When that setting decrypts to empty, the plain title stays.
        If sVersi = eVersi.ExpDate Then
            Dim sValid As String = Decrypt_Word(GetSetting(sID & CommandLineArgs(0), "Licensed", "ID2", "")).ToString
            If sValid <> "" Then
                Dim sPisah() As String = sValid.Split(";"c)
                ' The fourth ';'-separated field is read as ddMMyy. Characters 0–1 are the day,
                ' 2–3 the month, and 4–5 the year after "20".
                Dim EXPIRED_DATE As Date = DateSerial(CInt("20" & sPisah(3).ToString.Substring(4, 2)), CInt(sPisah(3).ToString.Substring(2, 2)), CInt(sPisah(3).ToString.Substring(0, 2)))
                Me.Text = ".:: " & sKANTOR.ToString & ".TRADING ::. >> Aktif sampai " & EXPIRED_DATE.ToString("dd/MM/yyyy")
            End If
        End If


        ' bHideHPP stays True for the ADMINISTRATOR user and for the ADMIN level. Every other user
        ' gets the result of GetPermission("U4").
        bHideHPP = True
        If sUserName.ToUpper <> "ADMINISTRATOR" Then
            If iLevelUser.ToUpper <> "ADMIN" Then
                bHideHPP = GetPermission("U4")
            End If
        End If

        ' A TRANSFER_GUDANG_SERAH_TERIMA value of 0 shows BarButtonItem197. Any other number hides
        ' it.
        If CDbl(GetFieldValue("MSYSTEM", "", "TRANSFER_GUDANG_SERAH_TERIMA", "").ToString) = 0 Then
            BarButtonItem197.Visibility = BarItemVisibility.Always
        Else
            BarButtonItem197.Visibility = BarItemVisibility.Never
        End If

        ' The language selector is loaded from the machine setting, which defaults to
        ' "Indonesian".
        BarEditItem2.EditValue = GetSetting(sID & CommandLineArgs(0), "Setup", "Bahasa", "Indonesian").ToString

        ' Closed and cleared only when still open, at the end of the load.
        If CN.State = ConnectionState.Open Then CN.Close() : CN = Nothing
    End Sub

    ''' <summary>
    ''' The menu as the user's level may see it: each ribbon page and item named after a right of
    ''' MLEVEL (MENU1, M1, T1, L1 ...) shows only when MLEVEL.TAMPIL is set for iLevelUser. Pages
    ''' and items without a row keep their state.
    ''' </summary>
    Private Sub ReadSecurity()
        ' The level is passed as parameter @p0, not joined into the SQL text.
        Dim dsLevel As DataSet = GetDataSetParam("MLEVEL", "SELECT NAMA,TAMPIL FROM MLEVEL WHERE LVL=@p0", iLevelUser)
        ' When the query returns Nothing, the ribbon keeps its current visibility.
        If dsLevel Is Nothing Then Exit Sub
        Dim dtLevel As DataTable = dsLevel.Tables("MLEVEL")
        ' Matching ignores case, so an MLEVEL name in any case still matches the control name. If
        ' a name appears twice, the last row wins.
        Dim bTampil As New Dictionary(Of String, Boolean)(StringComparer.OrdinalIgnoreCase)
        For Each row As DataRow In dtLevel.Rows
            ' A NULL TAMPIL counts as not visible.
            bTampil(row("NAMA").ToString) = Not IsDBNull(row("TAMPIL")) AndAlso CBool(row("TAMPIL"))
        Next
        ' Only items held in RibbonControl.Items and pages in RibbonControl.Pages are matched by
        ' Name.
        For Each item As BarItem In RibbonControl.Items
            If bTampil.ContainsKey(item.Name) Then item.Visibility = If(bTampil(item.Name), BarItemVisibility.Always, BarItemVisibility.Never)
        Next
        For Each page As DevExpress.XtraBars.Ribbon.RibbonPage In RibbonControl.Pages
            If bTampil.ContainsKey(page.Name) Then page.Visible = bTampil(page.Name)
        Next
    End Sub

    ''' <summary>
    ''' Sets ribbon page, group and item captions for the current BAHASA. Only the ID, EN and MD
    ''' values change anything; any other value leaves captions as they are.
    ''' </summary>
    Private Sub SetBahasa()
        ' Any exception is swallowed, so captions set before the failing line stay and the rest
        ' keep their previous text.
        Try
            Select Case BAHASA
                Case eBahasa.ID
                    BarEditItem2.Caption = "Bahasa :"
                    MENU1.Text = "PERSEDIAAN"
                    MENU2.Text = "PEMBELIAN"
                    MENU3.Text = "PENJUALAN"
                    MENU4.Text = "RETUR"
                    MENU_SERVICE.Text = "SERVICE"
                    MENU5.Text = "KEUANGAN"
                    MENU6.Text = "AKUNTING"
                    MENU7.Text = "UTILITI"
                    MenuHelp.Text = "HELP"

                    groupPersediaan.Text = "Master"
                    groupTPersediaan.Text = "Transaksi"
                    groupTRefund.Text = "Refund"
                    groupTStockOpname.Text = "Stock Opname"

                    RibbonPageGroup8.Text = "Laporan"

                    M1.Caption = "Gudang"
                    M2.Caption = "Satuan"
                    M3.Caption = "Kel. Barang"
                    M4.Caption = "Barang"
                    M5.Caption = "Kel. Harga"
                    M13.Caption = "Cetak Barcode"
                    T2.Caption = "Transfer Gudang"
                    T9.Caption = "Refund Pembelian"
                    T10.Caption = "Refund Penjualan"
                    T20.Caption = "Adjustment Stock"
                    BarButtonItem130.Caption = "Stock Opname"

                    BarSubItem1.Caption = "Lap. Persediaan"
                    L5.Caption = "Persediaan Akhir"
                    L5A.Caption = "Persediaan Akhir"
                    L5B.Caption = "Persediaan Akhir Tanpa Harga"
                    L6.Caption = "Mutasi Persediaan"
                    L2.Caption = "Status SN"
                    L2.Caption = "Historis SN"
                    L3.Caption = "Kartu Stock"
                    L4.Caption = "Historis Barang"
                    BarButtonItem8.Caption = "Lap. Transfer Gudang"
                    BarButtonItem22.Caption = "Lap. Refund Pembelian"
                    BarButtonItem23.Caption = "Lap. Refund Penjualan"
                    L7.Caption = "Proses Update Harga Master Barang"
                Case eBahasa.EN
                    BarEditItem2.Caption = "Language :"
                    MENU1.Text = "SUPPLIES"
                    MENU2.Text = "PURCHASE"
                    MENU3.Text = "SALES"
                    MENU4.Text = "RETURN"
                    MENU_SERVICE.Text = "SERVICE"
                    MENU5.Text = "FINANCE"
                    MENU6.Text = "ACCOUNTING"
                    MENU7.Text = "UTILITY"
                    MenuHelp.Text = "HELP"

                    groupPersediaan.Text = "Master"
                    groupTPersediaan.Text = "Transaction"
                    groupTRefund.Text = "Refund"
                    groupTStockOpname.Text = "Stock Opname"

                    RibbonPageGroup8.Text = "Report"

                    M1.Caption = "Warehouse"
                    M2.Caption = "Unit"
                    M3.Caption = "Item Group"
                    M4.Caption = "Items"
                    M5.Caption = "Prices Group"
                    M13.Caption = "Barcode Label"
                    T2.Caption = "Warehouse Transfer"
                    T9.Caption = "Purchase Refund"
                    T10.Caption = "Sales Refund"
                    T20.Caption = "Adjustment Stock"
                    BarButtonItem130.Caption = "Stock Opname"

                    BarSubItem1.Caption = "Supplies Report"
                    L5.Caption = "Ending Stock"
                    L5A.Caption = "Ending Stock"
                    L5B.Caption = "Ending Stock w/o Prices"
                    L6.Caption = "Stock Mutation"
                    L2.Caption = "SN Status"
                    L2.Caption = "SN Histories"
                    L3.Caption = "Stock Card"
                    L4.Caption = "Stock Histories"
                    BarButtonItem8.Caption = "Warehouse Transfer Report"
                    BarButtonItem22.Caption = "Purchase Refund Report"
                    BarButtonItem23.Caption = "Sales Refund Report"
                    L7.Caption = "Item Prices Update Process"
                Case eBahasa.MD
                    BarEditItem2.Caption = "语言 :"
                    MENU1.Text = "存货"
                    MENU2.Text = "购买"
                    MENU3.Text = "销售"
                    MENU4.Text = "返回"
                    MENU_SERVICE.Text = "服务"
                    MENU5.Text = "金融"
                    MENU6.Text = "会计"
                    MENU7.Text = "效用"
                    MenuHelp.Text = "帮帮我"

                    groupPersediaan.Text = "主"
                    groupTPersediaan.Text = "交易"
                    groupTRefund.Text = "退款"
                    groupTStockOpname.Text = "股票操作"

                    RibbonPageGroup8.Text = "报告"

                    M1.Caption = "仓库"
                    M2.Caption = "单元"
                    M3.Caption = "项目组"
                    M4.Caption = "项目"
                    M5.Caption = "价格组"
                    M13.Caption = "打印条形码"
                    T2.Caption = "仓库转移"
                    T9.Caption = "购买退款"
                    T10.Caption = "销售退款"
                    T20.Caption = "调整库存"
                    BarButtonItem130.Caption = "股票操作"

                    BarSubItem1.Caption = "用品报告"
                    L5.Caption = "Ending Stock"
                    L5A.Caption = "Ending Stock"
                    L5B.Caption = "Ending Stock w/o Prices"
                    L6.Caption = "Stock Mutation"
                    L2.Caption = "SN Status"
                    L2.Caption = "SN Histories"
                    L3.Caption = "Stock Card"
                    L4.Caption = "Stock Histories"
                    BarButtonItem8.Caption = "Warehouse Transfer Report"
                    BarButtonItem22.Caption = "Purchase Refund Report"
                    BarButtonItem23.Caption = "Sales Refund Report"
                    L7.Caption = "Item Prices Update Process"
            End Select
        Catch ex As Exception
        End Try
    End Sub

    Private Sub RibbonControl_ApplicationButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles RibbonControl.ApplicationButtonClick
        ' The application button opens the radial menu at point (0, 0) instead of the usual
        ' application menu.
        RadialMenu1.ShowPopup(New System.Drawing.Point(0, 0))
    End Sub

    Private Sub RibbonControl_DoubleClick(sender As Object, e As EventArgs) Handles RibbonControl.DoubleClick
        ' A double-click collapses or restores the ribbon according to chkHideMenu. That box was
        ' loaded from the user's MLOGIN.HIDE_MENU during load.
        RibbonControl.Minimized = chkHideMenu.Checked
    End Sub

End Class
