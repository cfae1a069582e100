' Builds and shows the movement history of one serial number for the current user. A lookup, Enter
' or SimpleButton3 leads to RefreshGrid, and SimpleButton1 leads to the report. Both first call
' createTempTable, which clears this user's rows in HISTORISSN and refills them from the status
' query. For the ACCESORIES and SPAREPART versions they then call createTempTableService, which
' appends service rows without clearing, so that call must come second. The builders share the
' sBarang field and the module-level sSQL string, both views read HISTORISSN filtered by
' USER_NAME, and the remaining handlers fill lookup fields, show names beside codes and move focus
' between fields.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Mask
Imports MySql.Data.MySqlClient
Imports DevExpress.Utils
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraCharts

Public Class frmLapHistorisSN
    ''' <summary>
    ''' Item name of the searched serial number, taken from the first result row by the builders and
    ''' passed to the report by SimpleButton1_Click; createTempTable resets it to empty before each
    ''' build, so a search with no rows leaves it empty.
    ''' </summary>
    Dim sBarang As String = ""

    ''' <summary>
    ''' Adapter, command builder and table from the latest RefreshGrid; the table is the grid's data
    ''' source and is replaced on every refresh.
    ''' </summary>
    Private dtRetail As DataTable
    Private daRetail As MySqlDataAdapter
    Private cbRetail As MySqlCommandBuilder

    ''' <summary>
    ''' Escapes a value with MySqlHelper.EscapeString so it can sit between single quotes in the SQL
    ''' text built throughout this class; Nothing passes through unchanged rather than becoming an
    ''' empty string.
    ''' </summary>
    Private Function SqlEsc(ByVal sValue As String) As String
        If sValue Is Nothing Then Return sValue
        Return MySqlHelper.EscapeString(sValue)
    End Function

    ''' <summary>
    ''' Rebuilds this user's HISTORISSN rows for the serial number in txtSN, one insert per row of
    ''' the status query, masking prices for some users and noting rows that come from a unit
    ''' exchange.
    ''' </summary>
    Private Sub createTempTable()
        Dim dsHistoris As DataSet, sKlp As String, sKode As String, sSatuan As String
        Try
            ' Runs before the delete, so an exception raised here reaches the catch and leaves the
            ' previous rows in place.
            CekSN(txtSN.Text)
            'DELETE ALL RECORD  
            ExecuteSQL("DELETE FROM HISTORISSN WHERE USER_NAME='" & SqlEsc(sUserName) & "'")

            ' The appended join and ORDER BY assume the returned query names its main source T1,
            ' exposes KLP, KODE, INPOS and MK through it, and ends without an ORDER BY of its own.
            sSQL = GetQueryStatusSN(txtSN.Text, False, False, True)

            sSQL = sSQL & "INNER JOIN MBARANG ON T1.KLP=MBARANG.KLP AND T1.KODE=MBARANG.KODE " & vbCrLf
            sSQL = sSQL & "  ORDER BY T1.INPOS,T1.MK " & vbCrLf

            dsHistoris = New DataSet
            dsHistoris = GetDataSet("HISTORIS", sSQL)

            ' The progress bar takes one step per result row; its maximum is set only once the row
            ' count is known.
            frmProgress.PB.Text = 0
            frmProgress.PB.Properties.Step = 1
            frmProgress.PB.Properties.PercentView = True
            frmProgress.PB.Properties.Minimum = 0
            frmProgress.Show()

            ' When no rows come back, nothing is inserted and sBarang stays empty.
            sBarang = ""
            If dsHistoris.Tables("HISTORIS").Rows.Count > 0 Then
                ' Group and code come from KARTUSN using the first row's SN, so every inserted row
                ' carries that one item's unit in SATUAN.
                sKlp = CStr(GetFieldValue("KARTUSN", "SN='" & SqlEsc(dsHistoris.Tables("HISTORIS").Rows(0).Item("SN").ToString) & "'", "KLP", ""))
                sKode = CStr(GetFieldValue("KARTUSN", "SN='" & SqlEsc(dsHistoris.Tables("HISTORIS").Rows(0).Item("SN").ToString) & "'", "KODE", ""))

                sBarang = CStr(GetFieldValue("MBARANG", "KLP='" & SqlEsc(sKlp) & "' AND KODE='" & SqlEsc(sKode) & "'", "NAMA", ""))
                sSatuan = GetFieldValue("MBARANG", "KLP='" & SqlEsc(sKlp) & "' AND KODE='" & SqlEsc(sKode) & "'", "SATUAN", "").ToString

                frmProgress.PB.Properties.Maximum = dsHistoris.Tables("HISTORIS").Rows.Count
                For i = 0 To dsHistoris.Tables("HISTORIS").Rows.Count - 1
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                    Dim dHarga As Double, dDisc As Double
                    ' CDbl of a null HARGA or DISC throws, which ends the loop through the catch
                    ' with the rows inserted so far kept.
                    dHarga = CDbl(dsHistoris.Tables("HISTORIS").Rows(i).Item("HARGA"))
                    dDisc = CDbl(dsHistoris.Tables("HISTORIS").Rows(i).Item("DISC"))

                    ' Prices are zeroed only when all four hold: the user is not ADMINISTRATOR,
                    ' the level is not ADMIN, bHideHPP is False and the row's MK is M. For example
                    ' HARGA 1500000 and DISC 50000 give NETTO 1450000 for ADMINISTRATOR, but are
                    ' stored as 0, 0, 0 for such a user; rows whose MK is not M keep their prices.
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If iLevelUser.ToUpper <> "ADMIN" Then
                            If Not bHideHPP Then
                                If dsHistoris.Tables("HISTORIS").Rows(i).Item("MK").ToString = "M" Then
                                    dHarga = 0
                                    dDisc = 0
                                End If
                            End If
                        End If
                    End If
                    Dim dNetto As Double = dHarga - dDisc
                    ' JFORM chooses the note. K1 and L1 rows treat the searched SN as SN_RETUR and
                    ' show the matching SN, while K2 and L2 rows treat it as SN and show the
                    ' matching SN_RETUR; any other type gets an empty note.
                    Dim sJenis As String = dsHistoris.Tables("HISTORIS").Rows(i).Item("JFORM").ToString
                    Dim sKet As String = ""
                    ' K1 reads TTERIMARETUR2B and L1 reads TGANTIRETUR2B with the same lookup,
                    ' always comparing against the first row's SN. A note is added only when the
                    ' SN stored for the voucher differs from it. For example, searching A where
                    ' voucher X holds SN B with SN_RETUR A gives 'IMEI Ganti : B [name]', while a
                    ' voucher holding SN A gives no note.
                    If sJenis = "K1" Then
                        If dsHistoris.Tables("HISTORIS").Rows(0).Item("SN").ToString <> GetFieldValue("TTERIMARETUR2B", "NO_FAKTUR='" & SqlEsc(dsHistoris.Tables("HISTORIS").Rows(i).Item("BUKTI").ToString) & "'", "SN", "").ToString Then
                            sKet = "IMEI Ganti : " & GetFieldValue("TTERIMARETUR2B", "NO_FAKTUR='" & SqlEsc(dsHistoris.Tables("HISTORIS").Rows(i).Item("BUKTI").ToString) & "' AND SN_RETUR='" & SqlEsc(dsHistoris.Tables("HISTORIS").Rows(0).Item("SN").ToString) & "'", "SN", "").ToString & " [" & GetFieldValue("TTERIMARETUR2B", "NO_FAKTUR='" & SqlEsc(dsHistoris.Tables("HISTORIS").Rows(i).Item("BUKTI").ToString) & "' AND SN_RETUR='" & SqlEsc(dsHistoris.Tables("HISTORIS").Rows(0).Item("SN").ToString) & "'", "NAMA", "").ToString & "]"
                        End If
                    End If
                    If sJenis = "L1" Then
                        If dsHistoris.Tables("HISTORIS").Rows(0).Item("SN").ToString <> GetFieldValue("TGANTIRETUR2B", "NO_FAKTUR='" & SqlEsc(dsHistoris.Tables("HISTORIS").Rows(i).Item("BUKTI").ToString) & "'", "SN", "").ToString Then
                            sKet = "IMEI Ganti : " & GetFieldValue("TGANTIRETUR2B", "NO_FAKTUR='" & SqlEsc(dsHistoris.Tables("HISTORIS").Rows(i).Item("BUKTI").ToString) & "' AND SN_RETUR='" & SqlEsc(dsHistoris.Tables("HISTORIS").Rows(0).Item("SN").ToString) & "'", "SN", "").ToString & " [" & GetFieldValue("TGANTIRETUR2B", "NO_FAKTUR='" & SqlEsc(dsHistoris.Tables("HISTORIS").Rows(i).Item("BUKTI").ToString) & "' AND SN_RETUR='" & SqlEsc(dsHistoris.Tables("HISTORIS").Rows(0).Item("SN").ToString) & "'", "NAMA", "").ToString & "]"
                        End If
                    End If

                    ' Mirror of the K1 and L1 case: the comparison is against SN_RETUR, and the
                    ' note shows the SN_RETUR and NAMA of the voucher row whose SN is the searched
                    ' one, prefixed 'Pengganti dari IMEI : '.
                    If sJenis = "K2" Then
                        If dsHistoris.Tables("HISTORIS").Rows(0).Item("SN").ToString <> GetFieldValue("TTERIMARETUR2B", "NO_FAKTUR='" & SqlEsc(dsHistoris.Tables("HISTORIS").Rows(i).Item("BUKTI").ToString) & "'", "SN_RETUR", "").ToString Then
                            sKet = "Pengganti dari IMEI : " & GetFieldValue("TTERIMARETUR2B", "NO_FAKTUR='" & SqlEsc(dsHistoris.Tables("HISTORIS").Rows(i).Item("BUKTI").ToString) & "' AND SN='" & SqlEsc(dsHistoris.Tables("HISTORIS").Rows(0).Item("SN").ToString) & "'", "SN_RETUR", "").ToString & " [" & GetFieldValue("TTERIMARETUR2B", "NO_FAKTUR='" & SqlEsc(dsHistoris.Tables("HISTORIS").Rows(i).Item("BUKTI").ToString) & "' AND SN='" & SqlEsc(dsHistoris.Tables("HISTORIS").Rows(0).Item("SN").ToString) & "'", "NAMA", "").ToString & "]"
                        End If
                    End If
                    If sJenis = "L2" Then
                        If dsHistoris.Tables("HISTORIS").Rows(0).Item("SN").ToString <> GetFieldValue("TGANTIRETUR2B", "NO_FAKTUR='" & SqlEsc(dsHistoris.Tables("HISTORIS").Rows(i).Item("BUKTI").ToString) & "'", "SN_RETUR", "").ToString Then
                            sKet = "Pengganti dari IMEI : " & GetFieldValue("TGANTIRETUR2B", "NO_FAKTUR='" & SqlEsc(dsHistoris.Tables("HISTORIS").Rows(i).Item("BUKTI").ToString) & "' AND SN='" & SqlEsc(dsHistoris.Tables("HISTORIS").Rows(0).Item("SN").ToString) & "'", "SN_RETUR", "").ToString & " [" & GetFieldValue("TGANTIRETUR2B", "NO_FAKTUR='" & SqlEsc(dsHistoris.Tables("HISTORIS").Rows(i).Item("BUKTI").ToString) & "' AND SN='" & SqlEsc(dsHistoris.Tables("HISTORIS").Rows(0).Item("SN").ToString) & "'", "NAMA", "").ToString & "]"
                        End If
                    End If

                    ' SN_GANTI receives the note built above, or an empty string when none
                    ' applied.
                    sSQL = "INSERT INTO HISTORISSN(SN,TGL,NO_FAKTUR,REF,RELASI,GD,QTY,SATUAN,HARGA,DISC,NETTO,NFORM,INPOS,USER_NAME,SN_GANTI) VALUES ("
                    sSQL = sSQL & "'" & SqlEsc(dsHistoris.Tables("HISTORIS").Rows(i).Item("SN").ToString) & "',"


                    ' TGL goes in as yyyy/MM/dd text whatever the machine's culture, while the
                    ' remaining text columns go through SqlEsc.
                    sSQL = sSQL & "'" & CDate(dsHistoris.Tables("HISTORIS").Rows(i).Item("TGL")).ToString("yyyy/MM/dd") & "',"
                    sSQL = sSQL & "'" & SqlEsc(dsHistoris.Tables("HISTORIS").Rows(i).Item("BUKTI").ToString) & "',"
                    sSQL = sSQL & "'" & SqlEsc(dsHistoris.Tables("HISTORIS").Rows(i).Item("REF").ToString) & "',"
                    sSQL = sSQL & "'" & SqlEsc(dsHistoris.Tables("HISTORIS").Rows(i).Item("NRELASI").ToString) & "',"
                    ' QTY is 1 for an M row and -1 for any other MK, so summing QTY over the set
                    ' gives the number of M rows minus the others.
                    sSQL = sSQL & "'" & SqlEsc(dsHistoris.Tables("HISTORIS").Rows(i).Item("GD").ToString) & "'," & IIf(dsHistoris.Tables("HISTORIS").Rows(i).Item("MK").ToString = "M", "1", "-1") & ","
                    sSQL = sSQL & "'" & SqlEsc(sSatuan) & "',"
                    ' Doubles are formatted with the invariant culture because the statement
                    ' expects a period as the decimal separator.
                    sSQL = sSQL & dHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & dDisc.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & dNetto.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'" & SqlEsc(dsHistoris.Tables("HISTORIS").Rows(i).Item("NFORM").ToString) & "','" & SqlEsc(dsHistoris.Tables("HISTORIS").Rows(i).Item("INPOS").ToString) & "','" & SqlEsc(sUserName) & "','" & SqlEsc(sKet) & "')"
                    ExecuteSQL(sSQL)
                Next
            End If
        Catch ex As Exception
            ' Any failure shows its message and stops the build; rows inserted before it remain,
            ' since each insert is a separate ExecuteSQL call.
            MsgBox(ex.Message)
        Finally
            ' Closes the progress form whether the build succeeded or failed.
            frmProgress.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Appends service history rows for the SN in txtSN to the set createTempTable just built; it
    ''' deletes nothing, so calling it on its own would stack rows on top of an older set.
    ''' </summary>
    Private Sub createTempTableService()
        Dim dsHistoris As DataSet, sKlp As String, sKode As String, sSatuan As String
        Try


            ' The returned query must also name its source T1 and end without an ORDER BY, since
            ' one is appended here; no item join is added.
            sSQL = GetQueryStatusService(txtSN.Text, False, False)

            sSQL = sSQL & "  ORDER BY T1.INPOS " & vbCrLf

            dsHistoris = New DataSet
            dsHistoris = GetDataSet("HISTORIS", sSQL)
            frmProgress.PB.Text = 0
            frmProgress.PB.Properties.Step = 1
            frmProgress.PB.Properties.PercentView = True
            frmProgress.PB.Properties.Minimum = 0
            ' With no rows the item fields stay as createTempTable left them, so sBarang keeps
            ' that value.
            If dsHistoris.Tables("HISTORIS").Rows.Count > 0 Then
                sKlp = CStr(GetFieldValue("KARTUSN", "SN='" & SqlEsc(dsHistoris.Tables("HISTORIS").Rows(0).Item("SN").ToString) & "'", "KLP", ""))
                sKode = CStr(GetFieldValue("KARTUSN", "SN='" & SqlEsc(dsHistoris.Tables("HISTORIS").Rows(0).Item("SN").ToString) & "'", "KODE", ""))

                sBarang = CStr(GetFieldValue("MBARANG", "KLP='" & SqlEsc(sKlp) & "' AND KODE='" & SqlEsc(sKode) & "'", "NAMA", ""))
                sSatuan = GetFieldValue("MBARANG", "KLP='" & SqlEsc(sKlp) & "' AND KODE='" & SqlEsc(sKode) & "'", "SATUAN", "").ToString


                frmProgress.PB.Properties.Maximum = dsHistoris.Tables("HISTORIS").Rows.Count
                For i = 0 To dsHistoris.Tables("HISTORIS").Rows.Count - 1
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()

                    ' Same column layout as the main insert without SN_GANTI, and with no masking
                    ' by user name or level.
                    sSQL = "INSERT INTO HISTORISSN(SN,TGL,NO_FAKTUR,REF,RELASI,GD,QTY,SATUAN,HARGA,DISC,NETTO,NFORM,INPOS,USER_NAME) VALUES ("
                    sSQL = sSQL & "'" & SqlEsc(dsHistoris.Tables("HISTORIS").Rows(i).Item("SN").ToString) & "',"
                    sSQL = sSQL & "'" & CDate(dsHistoris.Tables("HISTORIS").Rows(i).Item("TGL")).ToString("yyyy/MM/dd") & "',"
                    sSQL = sSQL & "'" & SqlEsc(dsHistoris.Tables("HISTORIS").Rows(i).Item("BUKTI").ToString) & "',"
                    sSQL = sSQL & "'" & SqlEsc(dsHistoris.Tables("HISTORIS").Rows(i).Item("REF").ToString) & "',"
                    sSQL = sSQL & "'" & SqlEsc(dsHistoris.Tables("HISTORIS").Rows(i).Item("NRELASI").ToString) & "',"
                    sSQL = sSQL & "'" & SqlEsc(dsHistoris.Tables("HISTORIS").Rows(i).Item("GD").ToString) & "'," & IIf(dsHistoris.Tables("HISTORIS").Rows(i).Item("MK").ToString = "M", "1", "-1") & ","
                    sSQL = sSQL & "'" & SqlEsc(sSatuan) & "',"
                    ' Prices follow bHideHPP directly: when it is True the real HARGA, DISC and
                    ' HARGA minus DISC are written, otherwise 0. IIf evaluates both branches, so
                    ' CDbl runs on HARGA and DISC even when the result is 0, and a null there
                    ' throws. Example: HARGA 200000 and DISC 10000 give 200000, 10000, 190000 with
                    ' the flag set.
                    sSQL = sSQL & CDbl(IIf(bHideHPP, CDbl(dsHistoris.Tables("HISTORIS").Rows(i).Item("HARGA")), 0)).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    sSQL = sSQL & CDbl(IIf(bHideHPP, CDbl(dsHistoris.Tables("HISTORIS").Rows(i).Item("DISC")), 0)).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    sSQL = sSQL & CDbl(IIf(bHideHPP, CDbl(dsHistoris.Tables("HISTORIS").Rows(i).Item("HARGA")) - CDbl(dsHistoris.Tables("HISTORIS").Rows(i).Item("DISC")), 0)).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'"
                    sSQL = sSQL & SqlEsc(dsHistoris.Tables("HISTORIS").Rows(i).Item("NFORM").ToString) & "','" & SqlEsc(dsHistoris.Tables("HISTORIS").Rows(i).Item("INPOS").ToString) & "','" & SqlEsc(sUserName) & "')"
                    ExecuteSQL(sSQL)
                Next
            End If
            frmProgress.Close()
        Catch ex As Exception
            ' A failure shows its message; rows already appended stay in HISTORISSN.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the same history set and prints it with the LHistorisSN report; the warehouse fields
    ''' only shape the heading text, since the builders read txtSN alone.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Dim sNamaGD As String = "", sRangeGD As String = ""
        If txtSN.Text = "" Then
            MsgBox("Cari Serial Number dahulu..")
            txtSN.Focus()
            Exit Sub
        End If
        ' Both warehouse codes blank gives 'Semua Gudang', and equal codes give one warehouse with
        ' its name. Any other pair gives a range: G01 and G03 give 'Dari Gudang : G01 [name] s/d
        ' G03 [name]'. One blank and one filled code also fall into the range case.
        If txtGD_d.Text = "" And txtGD_s.Text = "" Then
            sRangeGD = "Semua Gudang"
        ElseIf txtGD_d.Text = txtGD_s.Text Then
            sRangeGD = "Gudang " & txtGD_d.Text & " [" & GetFieldValue("MGUDANG", "KODE='" & SqlEsc(txtGD_d.Text) & "'", "NAMA", "").ToString & "]"
        Else
            sRangeGD = "Dari Gudang : " & txtGD_d.Text & " [" & GetFieldValue("MGUDANG", "KODE='" & SqlEsc(txtGD_d.Text) & "'", "NAMA", "").ToString & "] s/d " & txtGD_s.Text & " [" & GetFieldValue("MGUDANG", "KODE='" & SqlEsc(txtGD_s.Text) & "'", "NAMA", "").ToString & "]"
        End If
        ' createTempTable must run first because it clears the user's rows, while
        ' createTempTableService only appends.
        createTempTable()
        Select Case sVersi
            ' Only these two versions add service rows; every other version reports the main
            ' history alone.
            Case eVersi.ACCESORIES, eVersi.SPAREPART
                createTempTableService()
        End Select

        ' Names and values pair by position. RangeTgl receives sBarang here, since the guard above
        ' ensures txtSN is not empty.
        Dim sVariable() As String = {"NAMA", "sGD", "RangeTgl", "NamaPerusahaan"}
        Dim sIsi() As String = {lblNamaBarang.Text, sRangeGD, IIf(txtSN.Text = "", "Semua SN", sBarang), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}
        ShowReportRibbon(Application.StartupPath & "\Report\LHistorisSN.repx", "", sVariable, sIsi, "Print Historis SN", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    ''' <summary>
    ''' Requires a serial number, rebuilds the history set, then binds the user's HISTORISSN rows to
    ''' the grid in INPOS order.
    ''' </summary>
    Private Sub RefreshGrid()
        Try
            If txtSN.Text = "" Then
                MsgBox("Cari Serial Number dahulu..")
                txtSN.Focus()
                Exit Sub
            End If
            createTempTable()
            Select Case sVersi
                Case eVersi.ACCESORIES, eVersi.SPAREPART
                    createTempTableService()
            End Select
            ' The user name goes in as a parameter here, while the builders concatenate escaped
            ' text.
            sSQL = "SELECT * FROM HISTORISSN WHERE USER_NAME=@UserName ORDER BY INPOS"

            daRetail = New MySqlDataAdapter(sSQL, CN)
            daRetail.SelectCommand.Parameters.AddWithValue("@UserName", sUserName)
            ' The builder is tied to daRetail so the adapter can generate update commands for
            ' dtRetail; nothing in this class calls Update.
            cbRetail = New MySqlCommandBuilder(daRetail)
            dtRetail = New DataTable
            daRetail.Fill(dtRetail)
            grdGrid.DataSource = dtRetail
            ' Selecting the whole SN lets the next scan or typed number replace it directly.
            txtSN.Focus()
            txtSN.SelectionStart = 0
            txtSN.SelectionLength = txtSN.Text.Length
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub frmLapHistorisSN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' Sets defaults and column visibility. The date pickers start at the first of this month and
    ''' at now, but neither builder reads them.
    ''' </summary>
    Private Sub frmLapHistorisSN_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2 : SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2 : SimpleButton2.ImageIndex = 7

        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
        ' The store fields appear only when bAdaToko is True.
        lblToko.Visible = False : txtToko.Visible = False : txtNamaToko.Visible = False
        If bAdaToko Then
            lblToko.Visible = True : txtToko.Visible = True : txtNamaToko.Visible = True
        End If

        ' For SALES users RELASI is hidden when MSYSTEM's HIDE_SUPP_LEVEL_SALES is 0 and shown for
        ' any other value, including empty; other levels keep the designer's setting.
        If iLevelUser = "SALES" Then
            If GetFieldValue("MSYSTEM", "", "HIDE_SUPP_LEVEL_SALES", "").ToString = "0" Then
                GridView6.Columns("RELASI").Visible = False
            Else
                GridView6.Columns("RELASI").Visible = True
            End If
        End If

        ' A per-user HARGA_HISTORIS_SN of 1 hides the three price columns; any other value,
        ' including an empty result, shows them. Hiding a column leaves its values in dtRetail.
        If GetFieldValue("MLOGIN", "UID='" & SqlEsc(sUserName) & "'", "HARGA_HISTORIS_SN", "").ToString = "1" Then
            GridView6.Columns("HARGA").Visible = False
            GridView6.Columns("DISC").Visible = False
            GridView6.Columns("NETTO").Visible = False
        Else
            GridView6.Columns("HARGA").Visible = True
            GridView6.Columns("DISC").Visible = True
            GridView6.Columns("NETTO").Visible = True
        End If
        txtSN.Focus()
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' ShowPrompt returns True when a row is chosen and fills sValues in the SELECT's column order,
    ''' so sValues(0) is the SN. The group and code are then read from STATUS_SN and the PN from
    ''' MBARANG.
    ''' </summary>
    Private Sub txtSN_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSN.ButtonClick
        If ShowPrompt("Prompt Serial Number", "SELECT A.SN,B.NAMA FROM STATUS_SN A INNER JOIN MBARANG B ON A.KLP=B.KLP AND A.KODE=B.KODE", "STATUS_SN", New String() {"Serial Number", "Nama"}, False, New String() {"SN"}, New Integer() {200, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "LIMIT 1000", "") Then
            Me.txtSN.Text = sValues(0)
            txtKlpBarang.Text = GetFieldValue("STATUS_SN", "SN='" & SqlEsc(sValues(0)) & "'", "KLP", "").ToString
            txtKodeBarang.Text = GetFieldValue("STATUS_SN", "SN='" & SqlEsc(sValues(0)) & "'", "KODE", "").ToString
            txtPN.Text = GetFieldValue("MBARANG", "KLP='" & SqlEsc(txtKlpBarang.Text) & "' AND KODE='" & SqlEsc(txtKodeBarang.Text) & "'", "PN", "").ToString
        End If
    End Sub
    ''' <summary>
    ''' Enter on an empty box opens the lookup, Enter with a value builds and shows the history, and
    ''' F1 always opens the lookup.
    ''' </summary>
    Private Sub txtSN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSN.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtSN.Text = "" Then
                If ShowPrompt("Prompt Serial Number", "SELECT A.SN,B.NAMA FROM STATUS_SN A INNER JOIN MBARANG B ON A.KLP=B.KLP AND A.KODE=B.KODE", "STATUS_SN", New String() {"Serial Number", "Nama"}, False, New String() {"SN"}, New Integer() {200, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "LIMIT 1000", "") Then
                    Me.txtSN.Text = sValues(0)
                    txtKlpBarang.Text = GetFieldValue("STATUS_SN", "SN='" & SqlEsc(sValues(0)) & "'", "KLP", "").ToString
                    txtKodeBarang.Text = GetFieldValue("STATUS_SN", "SN='" & SqlEsc(sValues(0)) & "'", "KODE", "").ToString
                    txtPN.Text = GetFieldValue("MBARANG", "KLP='" & SqlEsc(txtKlpBarang.Text) & "' AND KODE='" & SqlEsc(txtKodeBarang.Text) & "'", "PN", "").ToString
                End If
            Else

                RefreshGrid()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Serial Number", "SELECT A.SN,B.NAMA FROM STATUS_SN A INNER JOIN MBARANG B ON A.KLP=B.KLP AND A.KODE=B.KODE", "STATUS_SN", New String() {"Serial Number", "Nama"}, False, New String() {"SN"}, New Integer() {200, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "LIMIT 1000", "") Then
                Me.txtSN.Text = sValues(0)
                txtKlpBarang.Text = GetFieldValue("STATUS_SN", "SN='" & SqlEsc(sValues(0)) & "'", "KLP", "").ToString
                txtKodeBarang.Text = GetFieldValue("STATUS_SN", "SN='" & SqlEsc(sValues(0)) & "'", "KODE", "").ToString
                txtPN.Text = GetFieldValue("MBARANG", "KLP='" & SqlEsc(txtKlpBarang.Text) & "' AND KODE='" & SqlEsc(txtKodeBarang.Text) & "'", "PN", "").ToString
            End If
        End If
    End Sub
    ''' <summary>
    ''' sValues follow PN, KLP, KODE from the prompt query, so group and code are filled without
    ''' further lookups.
    ''' </summary>
    Private Sub txtPN_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN.ButtonClick
        If ShowPrompt("Prompt Serial Number", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            Me.txtPN.Text = sValues(0)
            txtKlpBarang.Text = sValues(1)
            txtKodeBarang.Text = sValues(2)
        End If
    End Sub
    ''' <summary>
    ''' Enter moves on to the group field; F1 opens the PN lookup.
    ''' </summary>
    Private Sub txtPN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPN.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKlpBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Serial Number", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                Me.txtPN.Text = sValues(0)
                txtKlpBarang.Text = sValues(1)
                txtKodeBarang.Text = sValues(2)
            End If
        End If
    End Sub

    Private Sub txtKlpBarang_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then Me.txtKlpBarang.Text = sValues(0)
    End Sub
    ''' <summary>
    ''' Enter opens the lookup when the group is empty or not found in MKLPBARANG; only a valid
    ''' group moves focus to the item code.
    ''' </summary>
    Private Sub txtKlpBarang_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtKlpBarang.Text = "" Or Not bValidFieldValue("MKLPBARANG", "KODE='" & SqlEsc(txtKlpBarang.Text) & "'") Then
                If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then Me.txtKlpBarang.Text = sValues(0)
            Else
                txtKodeBarang.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then Me.txtKlpBarang.Text = sValues(0)

        End If
    End Sub
    ''' <summary>
    ''' The item list is limited to the selected group when one is set. sValues come back as NAMA,
    ''' PN, KLP, KODE, so indexes 2, 3 and 0 fill group, code and name.
    ''' </summary>
    Private Sub txtBrg_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & SqlEsc(txtKlpBarang.Text) & "'", "") & " ", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            Me.txtKlpBarang.Text = sValues(2)
            Me.txtKodeBarang.Text = sValues(3)
            Me.txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter with an empty code or an unknown group and code pair opens the lookup; a valid pair
    ''' moves on to the start date.
    ''' </summary>
    Private Sub txtBrg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtKodeBarang.Text = "" Or Not bValidFieldValue("MBARANG", "KLP='" & SqlEsc(txtKlpBarang.Text) & "' AND KODE='" & SqlEsc(txtKodeBarang.Text) & "'") Then
                If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & SqlEsc(txtKlpBarang.Text) & "'", "") & " ", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    Me.txtKlpBarang.Text = sValues(2)
                    Me.txtKodeBarang.Text = sValues(3)
                    Me.txtNamaBarang.Text = sValues(0)
                End If
            Else
                dtTgl_d.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & SqlEsc(txtKlpBarang.Text) & "'", "") & " ", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                Me.txtKlpBarang.Text = sValues(2)
                Me.txtKodeBarang.Text = sValues(3)
                Me.txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter walks the fields in order: start date, end date, first warehouse, second warehouse.
    ''' </summary>
    Private Sub dtTgl_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_s.Focus()
        End If
    End Sub

    Private Sub dtTgl_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD_d.Focus()
        End If
    End Sub

    Private Sub txtGD_d_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD_d.ButtonClick
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, False, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then Me.txtGD_d.Text = sValues(0)
    End Sub
    Private Sub txtGD_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGD_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, False, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then Me.txtGD_d.Text = sValues(0)
        End If
    End Sub
    Private Sub txtGD_s_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD_s.ButtonClick
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, False, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then Me.txtGD_s.Text = sValues(0)
    End Sub
    ''' <summary>
    ''' Enter on the last warehouse moves to the store field when stores are in use, and otherwise
    ''' runs the report directly.
    ''' </summary>
    Private Sub txtGD_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGD_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko Then
                txtToko.Focus()
            Else
                SimpleButton1.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, False, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then Me.txtGD_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtToko_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        ' sValues(1) is KODE because the prompt query lists NAMA, KODE, AL1.
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then Me.txtToko.Text = sValues(1)
    End Sub
    ''' <summary>
    ''' Enter with a store code runs the report; with an empty code it opens the store lookup first.
    ''' </summary>
    Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then Me.txtToko.Text = sValues(1)
        ElseIf e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then Me.txtToko.Text = sValues(1)
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs on each change of the code, including assignments from lookups, so the name tracks the
    ''' current group and code pair; an unknown pair gives an empty name.
    ''' </summary>
    Private Sub txtKodeBarang_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKodeBarang.EditValueChanged
        txtNamaBarang.Text = GetFieldValue("MBARANG", "KLP='" & SqlEsc(txtKlpBarang.Text) & "' AND KODE='" & SqlEsc(txtKodeBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Shows the item name only when STATUS_SN knows the SN, at a cost of up to three lookups per
    ''' keystroke; an unknown SN clears the label.
    ''' </summary>
    Private Sub txtSN_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSN.EditValueChanged
        If bValidFieldValue("STATUS_SN", "SN='" & SqlEsc(txtSN.Text) & "'") Then
            lblNamaBarang.Text = GetFieldValue("MBARANG", "KLP='" & SqlEsc(GetFieldValue("STATUS_SN", "SN='" & SqlEsc(txtSN.Text) & "'", "KLP", "").ToString) & "' AND KODE='" & SqlEsc(GetFieldValue("STATUS_SN", "SN='" & SqlEsc(txtSN.Text) & "'", "KODE", "").ToString) & "'", "NAMA", "").ToString
        Else
            lblNamaBarang.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' A PN change fills group and code from MBARANG; when those values change, their own change
    ''' handlers refresh the group and item names.
    ''' </summary>
    Private Sub txtPN_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPN.EditValueChanged
        txtKlpBarang.Text = GetFieldValue("MBARANG", "PN='" & SqlEsc(txtPN.Text) & "'", "KLP", "").ToString : txtKodeBarang.Text = GetFieldValue("MBARANG", "PN='" & SqlEsc(txtPN.Text) & "'", "KODE", "").ToString
    End Sub
    Private Sub txtKlpBarang_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & SqlEsc(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtGD_d_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGD_d.EditValueChanged
        txtNamaGD_d.Text = GetFieldValue("MGUDANG", "KODE='" & SqlEsc(txtGD_d.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtGD_s_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGD_s.EditValueChanged
        txtNamaGD_s.Text = GetFieldValue("MGUDANG", "KODE='" & SqlEsc(txtGD_s.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtToko_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtToko.EditValueChanged
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & SqlEsc(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' ROW_NO shows a 1-based number with a period, so the third data row reads '3.'. For a
    ''' negative source index, which is not a data row, it shows the grid's row count instead.
    ''' </summary>
    Private Sub GridView6_CustomColumnDisplayText(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView6.CustomColumnDisplayText
        Select Case e.Column.Name
            Case "ROW_NO"
                If e.ListSourceRowIndex >= 0 Then
                    e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
                Else
                    e.DisplayText = GridView6.RowCount.ToString & "."
                End If
        End Select
    End Sub

    Private Sub CheckEdit1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Enter reloads the history the same way SimpleButton3 does.
    ''' </summary>
    Private Sub CheckEdit1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then RefreshGrid()
    End Sub

    ''' <summary>
    ''' Rebuilds and shows the history in the grid without printing.
    ''' </summary>
    Private Sub SimpleButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton3.Click
        RefreshGrid()
    End Sub

End Class
