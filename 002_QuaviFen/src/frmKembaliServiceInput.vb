' Records the return of serviced items from an external service supplier, one serial (IMEI) per
' save, as detail rows of the document open in frmKembaliService. The header values (faktur,
' supplier, date, reference, note) are read directly from frmKembaliService. The serial is checked
' against STATUS_SERVICE and STATUS_SN, then one connection writes a TKEMBALISERVICEB row and
' updates the status rows for the returned serial and for any replacement serial. Which statements
' run depends on STATUS_SN.MK of the returned serial and on whether a replacement was entered.
' After saving, stock is recalculated through sp_HitungStock and the parent grid is refreshed.
Imports MySql.Data.MySqlClient
Imports BELREVEX
Imports DevExpress.XtraReports.UI

Public Class frmKembaliServiceInput
    ''' <summary>
    ''' True once RefreshData has loaded an existing TKEMBALISERVICEB row. SimpanData writes nothing
    ''' while it is True.
    ''' </summary>
    Dim bEdit As Boolean = False
    ''' <summary>
    ''' Set by the caller before the form loads. An empty value means a new entry, and RefreshData
    ''' then shows a blank, editable form.
    ''' </summary>
    Public sRecnum As String = ""
    Private Sub frmKembaliServiceInput_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Runs each time the form becomes active, so the serial box gets focus again after a
        ' lookup dialog closes.
        txtSN.Focus()
    End Sub

    Private Sub frmKembaliServiceInput_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter acts as Tab and moves focus to the next control, so fields can be filled from
            ' the keyboard alone.
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub

    Private Sub frmKembaliServiceInput_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The button images come from the main form's shared image list, so the indexes must match
        ' that list's order.
        cmdSimpan.ImageList = frmUtama.ToolbarImageList2
        cmdSimpan.ImageIndex = 6

        cmdKeluar.ImageList = frmUtama.ToolbarImageList2
        cmdKeluar.ImageIndex = 7

        ' Loads or clears the fields depending on sRecnum and sets the locked state and bEdit.
        RefreshData()
    End Sub
    ''' <summary>
    ''' Resets only the user-entered fields. txtKLP, txtKODE and txtNamaKeGD are refreshed by the
    ''' EditValueChanged handlers when their source boxes change.
    ''' </summary>
    Private Sub ClearForm()
        txtSN.Text = ""
        txtTipeBarang.Text = ""
        txtSNGanti.Text = ""
        txtKeGD.Text = ""
        txtBiaya.Value = 0
    End Sub
    ''' <summary>
    ''' Passing True makes the serial, replacement serial and cost editable and shows the serial
    ''' lookup button. Passing False makes them read-only and hides that button, which RefreshData
    ''' does for a loaded record.
    ''' </summary>
    Private Sub ControlLocked(ByVal blocked As Boolean)
        txtSN.Properties.ReadOnly = Not blocked : txtSN.Properties.Buttons.Item(0).Visible = blocked
        txtSNGanti.Properties.ReadOnly = Not blocked
        txtBiaya.Properties.ReadOnly = Not blocked
    End Sub
    ''' <summary>
    ''' Every value spliced into SQL in this form goes through here and sits inside single quotes.
    ''' Nothing becomes "" so concatenation never meets a null.
    ''' </summary>
    Private Function EscapeSql(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(sValue)
    End Function
    Private Sub RefreshData()
        Try
            sSQL = "SELECT * FROM TKEMBALISERVICEB "
            ' With no record number, WHERE 1=0 returns an empty table with the right columns,
            ' which drives the "new entry" branch below.
            If sRecnum = "" Then
                sSQL = sSQL & "WHERE 1=0"
            Else
                sSQL = sSQL & "WHERE(RECNUM = '" & EscapeSql(sRecnum) & "')"
            End If

            Dim DS As New DataSet
            DS = GetDataSet("TKEMBALISERVICEB", sSQL)
            ' Only the first row is used. RECNUM is expected to identify a single row.
            If DS.Tables("TKEMBALISERVICEB").Rows.Count > 0 Then
                txtSN.Text = DS.Tables("TKEMBALISERVICEB").Rows(0)("SN").ToString
                txtKLP.Text = DS.Tables("TKEMBALISERVICEB").Rows(0)("KLP").ToString
                txtKODE.Text = DS.Tables("TKEMBALISERVICEB").Rows(0)("KODE").ToString
                txtTipeBarang.Text = DS.Tables("TKEMBALISERVICEB").Rows(0)("NAMA").ToString
                ' BIAYA goes through CDbl and then CDec because the spin edit takes a Decimal. Any
                ' conversion error is shown by the Catch below.
                txtBiaya.Value = CDec(CDbl(DS.Tables("TKEMBALISERVICEB").Rows(0)("BIAYA")))

                ' A loaded row is read-only and flags edit mode, so saving it again does not
                ' insert a duplicate.
                ControlLocked(False)
                bEdit = True
            Else
                ClearForm()
                ControlLocked(True)
                bEdit = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Validates the serial, then writes within one connection and transaction. The checks run in
    ''' order, and the first failure shows a message, moves focus and returns before any connection
    ''' is opened.
    ''' </summary>
    Private Sub SimpanData()
        If txtSN.Text = "" Then
            MsgBox("IMEI tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
            txtSN.Focus()
            Exit Sub
        End If

        ' The serial must have a STATUS_SERVICE row with LOKASI 2, MK M and JFORM other than S4B.
        ' A serial with JFORM S5B passes here and is handled at the end of the save.
        If bValidFieldValue("STATUS_SERVICE", "SN='" & EscapeSql(txtSN.Text) & "' AND LOKASI='2' AND JFORM<>'S4B' AND MK='M'") = False Then
            MsgBox("IMEI tidak ditemukan.", MsgBoxStyle.Information, "Pesan")
            txtSN.Focus()
            Exit Sub
        End If

        ' The supplier the item was sent to (SUPP_EXTERNAL) must equal the supplier in the parent
        ' form's header. An unknown serial yields "", which fails unless the header supplier is
        ' also empty.
        If GetFieldValue("STATUS_SERVICE", "SN='" & EscapeSql(txtSN.Text) & "'", "SUPP_EXTERNAL", "").ToString <> frmKembaliService.txtSupp.Text Then
            MsgBox("Supplier tidak sama dengan supplier kirim", MsgBoxStyle.Information, "Pesan")
            txtSN.Focus()
            Exit Sub
        End If

        ' The warehouse and replacement checks apply only when STATUS_SN.MK is M for the returned
        ' serial. This matches txtSNGanti_EditValueChanged, which unlocks the warehouse field only
        ' in that case.
        If GetFieldValue("STATUS_SN", "SN='" & EscapeSql(txtSN.Text) & "'", "MK", "").ToString = "M" Then
            If GetFieldValue("MSYSTEM", "", "GD_UTAMA", "").ToString = "" Then
                MsgBox("Gudang Utama di Parameter System harus diisi dahulu", MsgBoxStyle.Information)
                Exit Sub
            End If

            ' The configured main warehouse must exist in MGUDANG with TIPE 0. It is later written
            ' as GD when no replacement is given.
            If bValidFieldValue("MGUDANG", "KODE='" & EscapeSql(GetFieldValue("MSYSTEM", "", "GD_UTAMA", "").ToString) & "' AND TIPE='0'") = False Then
                MsgBox("Salah pengisian di gudang utama di Parameter System." & vbCrLf &
                       "Gudang hanya dapat dipilih dari Gudang Trading saja.", MsgBoxStyle.Information)
                Exit Sub
            End If

            If txtSNGanti.Text <> "" Then
                ' A replacement serial must not already exist in STATUS_SN. When it does, StatusSN
                ' is called with that serial and the save stops.
                If bValidFieldValue("STATUS_SN", "SN='" & EscapeSql(txtSNGanti.Text) & "'") = True Then
                    Call StatusSN(txtSNGanti.Text, "", False)
                    txtSNGanti.Focus()
                    Exit Sub
                End If

                If txtKeGD.Text = "" Then
                    MsgBox("Gudang tidak boleh kosong", MsgBoxStyle.Information)
                    txtKeGD.Focus()
                    Exit Sub
                End If
            End If
        End If

        ' CON is shared module state and is replaced on each save. The transaction below is opened
        ' on it.
        CON = New MySqlConnection(CONNECTION_STRING)
        Call CON.Open()
        Dim MyTrans As MySqlTransaction = CON.BeginTransaction

        ' Each statement clears this flag on failure but does not stop the sequence. The flag
        ' alone decides between commit and rollback.
        Dim bSuccess As Boolean = True

        Try
        ' Only new entries are written. In edit mode the transaction is rolled back and nothing
        ' changes, though the parent grid is still refreshed.
        If bEdit = False Then
            ' All lookups that read the returned serial's prior state happen before any update.
            ' Later statements overwrite JFORM and BUKTI in STATUS_SERVICE, and the S5B step at
            ' the end needs the old values.
            Dim sInPos As String = GetINPOS(txtSN.Text)
            Dim sInPos2 As String = GetINPOS(txtSNGanti.Text)
            Dim sMK As String = GetFieldValue("STATUS_SN", "SN='" & EscapeSql(txtSN.Text) & "'", "MK", "").ToString
            Dim sJForm As String = GetFieldValue("STATUS_SERVICE", "SN='" & EscapeSql(txtSN.Text) & "'", "JFORM", "").ToString
            Dim sBukti As String = GetFieldValue("STATUS_SERVICE", "SN='" & EscapeSql(txtSN.Text) & "'", "BUKTI", "").ToString

            'INSERT INTO TKEMBALISERVICEB
            sSQL = "INSERT INTO TKEMBALISERVICEB(NO_FAKTUR,KLP,KODE,KE_GD,SN,SN2,NAMA,GD,NILAI_HPP,BIAYA,INPOS,INPOS2,MILIK_SENDIRI) VALUES ("
            ' Both GD and KE_GD start as the chosen warehouse, and GD may be overwritten below.
            ' Numbers use InvariantCulture so SQL always gets a dot decimal separator (1500.5, not
            ' 1500,5). MILIK_SENDIRI is Y only when sMK is M.
            sSQL = sSQL & "'" & EscapeSql(frmKembaliService.txtFaktur.Text) & "','" & EscapeSql(txtKLP.Text) & "','" & EscapeSql(txtKODE.Text) & "','" & EscapeSql(txtKeGD.Text) & "','" & EscapeSql(txtSN.Text) & "','" & EscapeSql(txtSNGanti.Text) & "','" & EscapeSql(txtTipeBarang.Text) & "','" & EscapeSql(txtKeGD.Text) & "'," & txtNilaiHPP.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & txtBiaya.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'" & EscapeSql(sInPos) & "','" & EscapeSql(sInPos2) & "','" & IIf(sMK = "M", "Y", "N") & "')"
            If bExecuteSQL(sSQL, True, False) = False Then bSuccess = False

            ' Branch for a returned serial whose STATUS_SN.MK is M. Its STATUS_SERVICE row becomes
            ' MK K, JFORM S6, LOKASI 3, with document data copied from the parent header.
            If sMK = "M" Then
                'Ubah Status_Service jadi K & Lokasi = 3
                sSQL = "UPDATE STATUS_SERVICE SET MK='K',INPOS='" & EscapeSql(sInPos) & "',JFORM='S6',NFORM='Service Kembali',BUKTI='" & EscapeSql(frmKembaliService.txtFaktur.Text) & "',REF='" & EscapeSql(frmKembaliService.txtRef.Text) & "',"
                sSQL = sSQL & "TGL='" & frmKembaliService.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',RELASI='" & EscapeSql(frmKembaliService.txtSupp.Text) & "',NRELASI='" & EscapeSql(frmKembaliService.txtNamaSupp.Text) & "',"
                sSQL = sSQL & "KET='" & EscapeSql(frmKembaliService.txtKet.Text) & "',LOKASI=3 WHERE SN='" & EscapeSql(txtSN.Text) & "'"
                If bExecuteSQL(sSQL, True, False) = False Then bSuccess = False

                ' Without a replacement, the returned serial goes back into stock: STATUS_SN
                ' returns to MK M and SERVICE N, and the detail row's GD becomes the system's main
                ' warehouse.
                If txtSNGanti.Text = "" Then
                    'Insert & Update Status_SN, jika tidak ada pemakaian barang pengganti
                    If bExecuteSQL("UPDATE STATUS_SN SET MK='M',SERVICE='N' WHERE SN='" & EscapeSql(txtSN.Text) & "' AND SERVICE='Y'", True, False) = False Then bSuccess = False

                    If bExecuteSQL("UPDATE TKEMBALISERVICEB SET GD='" & EscapeSql(GetFieldValue("MSYSTEM", "", "GD_UTAMA", "").ToString) & "' WHERE NO_FAKTUR='" & EscapeSql(frmKembaliService.txtFaktur.Text) & "' AND SN='" & EscapeSql(txtSN.Text) & "'", True, False) = False Then bSuccess = False
                Else
                    'Insert / Update Status_Service pengganti-nya
                    If bValidFieldValue("STATUS_SERVICE", "SN='" & EscapeSql(txtSNGanti.Text) & "'") = False Then
                        sSQL = "INSERT INTO STATUS_SERVICE(SN,KLP,KODE,NAMA,MK,INPOS,JFORM,NFORM,BUKTI,REF,TGL,RELASI,NRELASI,GD,NGD,GD2,NGD2,HARGA,KET,MILIK,LOKASI)"
                        sSQL = sSQL & "VALUES ('" & EscapeSql(txtSNGanti.Text) & "','" & EscapeSql(txtKLP.Text) & "','" & EscapeSql(txtKODE.Text) & "','" & EscapeSql(txtTipeBarang.Text) & "','K','" & EscapeSql(sInPos2) & "','S6B','Service Kembali - Swap','" & EscapeSql(frmKembaliService.txtFaktur.Text) & "',"
                        sSQL = sSQL & "'','" & frmKembaliService.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',"
                        sSQL = sSQL & "'" & EscapeSql(frmKembaliService.txtSupp.Text) & "','" & EscapeSql(frmKembaliService.txtNamaSupp.Text) & "','" & EscapeSql(txtKeGD.Text) & "','" & EscapeSql(txtNamaKeGD.Text) & "',"
                        sSQL = sSQL & "'',''," & txtNilaiHPP.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'" & EscapeSql(frmKembaliService.txtKet.Text) & "','Y',3)"
                        If bExecuteSQL(sSQL, True, False) = False Then bSuccess = False
                    Else
                        'Ubah Status_Service Penganti menjadi K & Lokasi = 3
                        sSQL = "UPDATE STATUS_SERVICE SET MK='K',INPOS='" & EscapeSql(sInPos2) & "',JFORM='S6B',NFORM='Service Kembali - Swap',BUKTI='" & EscapeSql(frmKembaliService.txtFaktur.Text) & "',REF='" & EscapeSql(frmKembaliService.txtRef.Text) & "',"
                        sSQL = sSQL & "TGL='" & frmKembaliService.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',RELASI='" & EscapeSql(frmKembaliService.txtSupp.Text) & "',NRELASI='" & EscapeSql(frmKembaliService.txtNamaSupp.Text) & "',"
                        sSQL = sSQL & "HARGA=" & txtNilaiHPP.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",KET='" & EscapeSql(frmKembaliService.txtKet.Text) & "',GD='" & EscapeSql(txtKeGD.Text) & "',MILIK='Y',LOKASI=3 WHERE SN='" & EscapeSql(txtSNGanti.Text) & "'"
                        If bExecuteSQL(sSQL, True, False) = False Then bSuccess = False
                    End If

                    ' The returned serial's current STATUS_SN warehouse is read before the update
                    ' further down and becomes the detail row's GD in the replacement case.
                    Dim sGD As String = GetFieldValue("STATUS_SN", "SN='" & EscapeSql(txtSN.Text) & "'", "GD", "").ToString
                    If bExecuteSQL("UPDATE TKEMBALISERVICEB SET GD='" & EscapeSql(sGD) & "' WHERE NO_FAKTUR='" & EscapeSql(frmKembaliService.txtFaktur.Text) & "' AND SN='" & EscapeSql(txtSN.Text) & "'", True, False) = False Then bSuccess = False

                    ' The earlier check turns away a replacement already present in STATUS_SN, so
                    ' this is normally the insert. The update arm runs only if such a row appears
                    ' between that check and here.
                    If bValidFieldValue("STATUS_SN", "SN='" & EscapeSql(txtSNGanti.Text) & "'") = False Then
                        'Insert / Update Status_SN Pengganti-nya
                        sSQL = "INSERT INTO STATUS_SN(SN,KLP,KODE,MK,INPOS,JFORM,NFORM,BUKTI,REF,TGL,RELASI,NRELASI,GD,NGD,GD2,NGD2,HARGA,KET,SERVICE)"
                        ' The replacement enters STATUS_SN as stock (MK M, SERVICE N) in the
                        ' chosen warehouse at the HPP value.
                        sSQL = sSQL & "VALUES ('" & EscapeSql(txtSNGanti.Text) & "','" & EscapeSql(txtKLP.Text) & "','" & EscapeSql(txtKODE.Text) & "','M','" & EscapeSql(sInPos2) & "','S6B','Service Kembali - Swap','" & EscapeSql(frmKembaliService.txtFaktur.Text) & "',"
                        sSQL = sSQL & "'','" & frmKembaliService.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',"
                        sSQL = sSQL & "'" & EscapeSql(frmKembaliService.txtSupp.Text) & "','" & EscapeSql(frmKembaliService.txtNamaSupp.Text) & "','" & EscapeSql(txtKeGD.Text) & "','" & EscapeSql(txtNamaKeGD.Text) & "',"
                        sSQL = sSQL & "'',''," & txtNilaiHPP.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'" & EscapeSql(frmKembaliService.txtKet.Text) & "','N')"
                        If bExecuteSQL(sSQL, True, False) = False Then bSuccess = False
                    Else
                        'Ubah Status_SN Pengganti-nya
                        sSQL = "UPDATE STATUS_SN SET MK='M',INPOS='" & EscapeSql(sInPos) & "',JFORM='S6B',NFORM='Service Kembali - Swap',BUKTI='" & EscapeSql(frmKembaliService.txtFaktur.Text) & "',REF='',"
                        sSQL = sSQL & "TGL='" & frmKembaliService.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',RELASI='" & EscapeSql(frmKembaliService.txtSupp.Text) & "',NRELASI='" & EscapeSql(frmKembaliService.txtNamaSupp.Text) & "',GD='" & EscapeSql(txtKeGD.Text) & "',NGD='" & EscapeSql(txtNamaKeGD.Text) & "',"
                        sSQL = sSQL & "GD2='',NGD2='',HARGA=" & txtNilaiHPP.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",KET='" & EscapeSql(frmKembaliService.txtKet.Text) & "',KLP='" & EscapeSql(txtKLP.Text) & "',KODE='" & EscapeSql(txtKODE.Text) & "' WHERE SN='" & EscapeSql(txtSNGanti.Text) & "'"
                        If bExecuteSQL(sSQL, True, False) = False Then bSuccess = False
                    End If

                    'Ubah status_sn bila retur
                    If bExecuteSQL("UPDATE STATUS_SN SET SERVICE='N',MK='K',JFORM='S6',NFORM='Service Kembali',INPOS='" & EscapeSql(sInPos) & "',BUKTI='" & EscapeSql(frmKembaliService.txtFaktur.Text) & "',TGL='" & frmKembaliService.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',RELASI='" & EscapeSql(frmKembaliService.txtSupp.Text) & "',NRELASI='" & EscapeSql(frmKembaliService.txtNamaSupp.Text) & "',GD='" & EscapeSql(sGD) & "',NGD='" & EscapeSql(GetFieldValue("MGUDANG", "KODE='" & EscapeSql(sGD) & "'", "NAMA", "").ToString) & "' WHERE SN='" & EscapeSql(txtSN.Text) & "' AND SERVICE='Y'", True, False) = False Then bSuccess = False
                End If
            Else
                ' Branch for a returned serial not marked M in STATUS_SN. There is no
                ' main-warehouse or warehouse check, and txtKeGD is "" and HPP is 0 here because
                ' txtSNGanti_EditValueChanged locks and clears them.
                If txtSNGanti.Text = "" Then
                    'Ubah Status_Service jadi M & Lokasi = 3
                    sSQL = "UPDATE STATUS_SERVICE SET MK='M',INPOS='" & EscapeSql(sInPos) & "',JFORM='S6',NFORM='Service Kembali',BUKTI='" & EscapeSql(frmKembaliService.txtFaktur.Text) & "',REF='" & EscapeSql(frmKembaliService.txtRef.Text) & "',"
                    sSQL = sSQL & "TGL='" & frmKembaliService.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',RELASI='" & EscapeSql(frmKembaliService.txtSupp.Text) & "',NRELASI='" & EscapeSql(frmKembaliService.txtNamaSupp.Text) & "',"
                    sSQL = sSQL & "KET='" & EscapeSql(frmKembaliService.txtKet.Text) & "',LOKASI=3 WHERE SN='" & EscapeSql(txtSN.Text) & "'"
                    If bExecuteSQL(sSQL, True, False) = False Then bSuccess = False
                Else
                    'Ubah Status_Service jadi K & Lokasi = 3
                    sSQL = "UPDATE STATUS_SERVICE SET MK='K',INPOS='" & EscapeSql(sInPos) & "',JFORM='S6',NFORM='Service Kembali',BUKTI='" & EscapeSql(frmKembaliService.txtFaktur.Text) & "',REF='" & EscapeSql(frmKembaliService.txtRef.Text) & "',"
                    sSQL = sSQL & "TGL='" & frmKembaliService.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',RELASI='" & EscapeSql(frmKembaliService.txtSupp.Text) & "',NRELASI='" & EscapeSql(frmKembaliService.txtNamaSupp.Text) & "',"
                    sSQL = sSQL & "KET='" & EscapeSql(frmKembaliService.txtKet.Text) & "',LOKASI=3 WHERE SN='" & EscapeSql(txtSN.Text) & "'"
                    If bExecuteSQL(sSQL, True, False) = False Then bSuccess = False

                    'Insert Status_Service pengganti-nya
                    If bValidFieldValue("STATUS_SERVICE", "SN='" & EscapeSql(txtSNGanti.Text) & "'") = False Then
                        sSQL = "INSERT INTO STATUS_SERVICE(SN,KLP,KODE,NAMA,MK,INPOS,JFORM,NFORM,BUKTI,REF,TGL,RELASI,NRELASI,GD,NGD,GD2,NGD2,HARGA,KET,MILIK,LOKASI)"
                        sSQL = sSQL & "VALUES ('" & EscapeSql(txtSNGanti.Text) & "','" & EscapeSql(txtKLP.Text) & "','" & EscapeSql(txtKODE.Text) & "','" & EscapeSql(txtTipeBarang.Text) & "','M','" & EscapeSql(sInPos2) & "','S6B','Service Kembali - Swap','" & EscapeSql(frmKembaliService.txtFaktur.Text) & "',"
                        sSQL = sSQL & "'','" & frmKembaliService.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',"
                        sSQL = sSQL & "'" & EscapeSql(frmKembaliService.txtSupp.Text) & "','" & EscapeSql(frmKembaliService.txtNamaSupp.Text) & "','" & EscapeSql(txtKeGD.Text) & "','" & EscapeSql(txtNamaKeGD.Text) & "',"
                        sSQL = sSQL & "'',''," & txtNilaiHPP.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'" & EscapeSql(frmKembaliService.txtKet.Text) & "','N',3)"
                        If bExecuteSQL(sSQL, True, False) = False Then bSuccess = False
                    Else
                        'Ubah Status_Service Penganti menjadi M & Lokasi = 3
                        sSQL = "UPDATE STATUS_SERVICE SET MK='M',INPOS='" & EscapeSql(sInPos2) & "',JFORM='S6B',NFORM='Service Kembali - Swap',BUKTI='" & EscapeSql(frmKembaliService.txtFaktur.Text) & "',REF='" & EscapeSql(frmKembaliService.txtRef.Text) & "',"
                        sSQL = sSQL & "TGL='" & frmKembaliService.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',RELASI='" & EscapeSql(frmKembaliService.txtSupp.Text) & "',NRELASI='" & EscapeSql(frmKembaliService.txtNamaSupp.Text) & "',"
                        sSQL = sSQL & "HARGA=" & txtNilaiHPP.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",KET='" & EscapeSql(frmKembaliService.txtKet.Text) & "',GD='" & EscapeSql(txtKeGD.Text) & "',MILIK='N',LOKASI=3 WHERE SN='" & EscapeSql(txtSNGanti.Text) & "'"
                        If bExecuteSQL(sSQL, True, False) = False Then bSuccess = False
                    End If

                    'Salin data service IMEI asal ke Status_Service pengganti-nya
                    sSQL = "SELECT * FROM STATUS_SERVICE WHERE SN='" & EscapeSql(txtSN.Text) & "' "
                    Dim DSB As New DataSet
                    ' The table name TSERVICEB is only the DataSet key used to read the result.
                    ' The query reads STATUS_SERVICE.
                    DSB = GetDataSet("TSERVICEB", sSQL)

                    ' When the returned serial has no service row the copy is skipped silently and
                    ' bSuccess stays unchanged.
                    If DSB.Tables("TSERVICEB").Rows.Count > 0 Then
                        sSQL = "UPDATE STATUS_SERVICE SET SUPP='" & EscapeSql(DSB.Tables("TSERVICEB").Rows(0)("SUPP").ToString) & "',FAKTUR_BELI='" & EscapeSql(DSB.Tables("TSERVICEB").Rows(0)("FAKTUR_BELI").ToString) & "',"
                        ' Dates are re-formatted as yyyy/MM/dd through CDate, and text columns go
                        ' through ToString and EscapeSql, so each value is written back as a
                        ' quoted literal.
                        sSQL = sSQL & "TGL_BELI='" & CDate(DSB.Tables("TSERVICEB").Rows(0)("TGL_BELI")).ToString("yyyy/MM/dd") & "',THN_BELI='" & EscapeSql(DSB.Tables("TSERVICEB").Rows(0)("THN_BELI").ToString) & "',"
                        sSQL = sSQL & "BLN_BELI='" & EscapeSql(DSB.Tables("TSERVICEB").Rows(0)("BLN_BELI").ToString) & "',HARI_BELI='" & EscapeSql(DSB.Tables("TSERVICEB").Rows(0)("HARI_BELI").ToString) & "',"
                        sSQL = sSQL & "PELANGGAN='" & EscapeSql(DSB.Tables("TSERVICEB").Rows(0)("PELANGGAN").ToString) & "',NPELANGGAN='" & EscapeSql(DSB.Tables("TSERVICEB").Rows(0)("NPELANGGAN").ToString) & "',"
                        sSQL = sSQL & "FAKTUR_JUAL='" & EscapeSql(DSB.Tables("TSERVICEB").Rows(0)("FAKTUR_JUAL").ToString) & "',TELP='" & EscapeSql(DSB.Tables("TSERVICEB").Rows(0)("TELP").ToString) & "',"
                        sSQL = sSQL & "TGL_JUAL='" & CDate(DSB.Tables("TSERVICEB").Rows(0)("TGL_JUAL")).ToString("yyyy/MM/dd") & "',THN_JUAL='" & EscapeSql(DSB.Tables("TSERVICEB").Rows(0)("THN_JUAL").ToString) & "',"
                        sSQL = sSQL & "BLN_JUAL='" & EscapeSql(DSB.Tables("TSERVICEB").Rows(0)("BLN_JUAL").ToString) & "',HARI_JUAL='" & EscapeSql(DSB.Tables("TSERVICEB").Rows(0)("HARI_JUAL").ToString) & "',"
                        sSQL = sSQL & "KERUSAKAN1='" & EscapeSql(DSB.Tables("TSERVICEB").Rows(0)("KERUSAKAN1").ToString) & "',KERUSAKAN2='" & EscapeSql(DSB.Tables("TSERVICEB").Rows(0)("KERUSAKAN2").ToString) & "',"
                        sSQL = sSQL & "KERUSAKAN3='" & EscapeSql(DSB.Tables("TSERVICEB").Rows(0)("KERUSAKAN3").ToString) & "',SEBAB1='" & EscapeSql(DSB.Tables("TSERVICEB").Rows(0)("SEBAB1").ToString) & "',"
                        sSQL = sSQL & "SEBAB2='" & EscapeSql(DSB.Tables("TSERVICEB").Rows(0)("SEBAB2").ToString) & "',SEBAB3='" & EscapeSql(DSB.Tables("TSERVICEB").Rows(0)("SEBAB3").ToString) & "',"
                        sSQL = sSQL & "SEBAB_KET='" & EscapeSql(DSB.Tables("TSERVICEB").Rows(0)("SEBAB_KET").ToString) & "',GARANSI='" & EscapeSql(DSB.Tables("TSERVICEB").Rows(0)("GARANSI").ToString) & "',"
                        sSQL = sSQL & "GARANSI_KET='" & EscapeSql(DSB.Tables("TSERVICEB").Rows(0)("GARANSI_KET").ToString) & "',KELENGKAPAN1='" & EscapeSql(DSB.Tables("TSERVICEB").Rows(0)("KELENGKAPAN1").ToString) & "',"
                        sSQL = sSQL & "KELENGKAPAN2='" & EscapeSql(DSB.Tables("TSERVICEB").Rows(0)("KELENGKAPAN2").ToString) & "',KELENGKAPAN3='" & EscapeSql(DSB.Tables("TSERVICEB").Rows(0)("KELENGKAPAN3").ToString) & "',"
                        sSQL = sSQL & "KELENGKAPAN4='" & EscapeSql(DSB.Tables("TSERVICEB").Rows(0)("KELENGKAPAN4").ToString) & "',KELENGKAPAN5='" & EscapeSql(DSB.Tables("TSERVICEB").Rows(0)("KELENGKAPAN5").ToString) & "',"
                        sSQL = sSQL & "KELENGKAPAN6='" & EscapeSql(DSB.Tables("TSERVICEB").Rows(0)("KELENGKAPAN6").ToString) & "',KELENGKAPAN7='" & EscapeSql(DSB.Tables("TSERVICEB").Rows(0)("KELENGKAPAN7").ToString) & "',"
                        sSQL = sSQL & "KELENGKAPAN8='" & EscapeSql(DSB.Tables("TSERVICEB").Rows(0)("KELENGKAPAN8").ToString) & "',KELENGKAPAN9='" & EscapeSql(DSB.Tables("TSERVICEB").Rows(0)("KELENGKAPAN9").ToString) & "',"
                        sSQL = sSQL & "KELENGKAPAN_KET='" & EscapeSql(DSB.Tables("TSERVICEB").Rows(0)("KELENGKAPAN_KET").ToString) & "',NO_KG='" & EscapeSql(DSB.Tables("TSERVICEB").Rows(0)("NO_KG").ToString) & "',"
                        sSQL = sSQL & "TERM='" & EscapeSql(DSB.Tables("TSERVICEB").Rows(0)("TERM").ToString) & "',TGL_FINISH='" & CDate(DSB.Tables("TSERVICEB").Rows(0)("TGL_FINISH")).ToString("yyyy/MM/dd") & "',"
                        sSQL = sSQL & "BIAYA='" & EscapeSql(DSB.Tables("TSERVICEB").Rows(0)("BIAYA").ToString) & "',KONDISI='" & EscapeSql(DSB.Tables("TSERVICEB").Rows(0)("KONDISI").ToString) & "',"
                        sSQL = sSQL & "KONDISI_KET='" & EscapeSql(DSB.Tables("TSERVICEB").Rows(0)("KONDISI_KET").ToString) & "' WHERE SN='" & EscapeSql(txtSNGanti.Text) & "'"
                        If bExecuteSQL(sSQL, True, False) = False Then bSuccess = False
                    End If
                End If
            End If

            ' An S5B serial came in through a stock swap recorded in TSWAPSTOCKSERVICE under the
            ' old BUKTI with this serial as SN2. That row's SN has its STATUS_SN SERVICE flag
            ' cleared.
            If sJForm = "S5B" Then
                sSQL = "UPDATE STATUS_SN SET SERVICE='N' WHERE SN='" & EscapeSql(GetFieldValue("TSWAPSTOCKSERVICE", "NO_FAKTUR='" & EscapeSql(sBukti) & "' AND SN2='" & EscapeSql(txtSN.Text) & "'", "SN", "").ToString) & "'"
                If bExecuteSQL(sSQL, True, False) = False Then bSuccess = False
            End If

            ' Commit only when every statement above reported success. A single failed statement
            ' rolls back the lot.
            If bSuccess Then
                MyTrans.Commit()
            Else
                MyTrans.Rollback()
            End If

            CON.Close()

            ' Stock for the item's group and code is recalculated for the current store after the
            ' connection closes, whether the transaction committed or rolled back.
            Call ExecuteSQL("CALL sp_HitungStock('" & EscapeSql(sToko) & "','" & EscapeSql(txtKLP.Text) & "','" & EscapeSql(txtKODE.Text) & "')")

            ' The form stays open and is cleared for the next serial on the same document.
            Call ClearForm()
            txtSN.Focus()
        Else
            MyTrans.Rollback()
            CON.Close()
        End If
        Catch
            ' Closing the connection rolls back any transaction still open on it.
            If CON.State <> ConnectionState.Closed Then CON.Close()
            ' The connection is closed and the exception is rethrown, so the parent grid refresh
            ' below is skipped on an error.
            Throw
        End Try

        ' The parent grid is reloaded for the current faktur so the new detail row appears.
        Call frmKembaliService.RefreshGrid(frmKembaliService.txtFaktur.Text)
    End Sub

    Private Sub cmdSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSimpan.Click
        Call SimpanData()
    End Sub

    Private Sub txtSN_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSN.ButtonClick
        ' Lists serials that are at LOKASI 2, marked MK M, not in form S4B or S5B, and sent to the
        ' supplier in the header.
        If ShowPrompt("Prompt Serial Number", "SELECT A.SN,A.NAMA FROM STATUS_SERVICE A " &
                      "WHERE A.LOKASI IN ('2') AND A.JFORM NOT IN ('S4B','S5B') AND A.MK='M' AND A.SUPP_EXTERNAL='" & EscapeSql(frmKembaliService.txtSupp.Text) & "'", "STATUS_SERVICE",
                 New String() {"Serial Number", "Nama"}, False, New String() {"SN"}, New Integer() {200, 230}, New Boolean() {True, True},
                 enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            ' sValues is filled by ShowPrompt with the selected row's key columns. Index 0 here is
            ' the SN.
            txtSN.Text = sValues(0)
            ' Group and code are looked up again by SN. Setting txtSN.Text has already fired
            ' EditValueChanged, which fills the same fields and the item name.
            txtKLP.Text = GetFieldValue("STATUS_SERVICE", "SN='" & EscapeSql(sValues(0)) & "'", "KLP", "").ToString
            txtKODE.Text = GetFieldValue("STATUS_SERVICE", "SN='" & EscapeSql(sValues(0)) & "'", "KODE", "").ToString
        End If
    End Sub

    Private Sub txtSN_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSN.EditValueChanged
        ' Each field is a separate lookup by SN. An unknown or partly typed serial gives "" for
        ' all three, so the boxes clear as the user types.
        txtKLP.Text = GetFieldValue("STATUS_SERVICE", "SN='" & EscapeSql(txtSN.Text) & "'", "KLP", "").ToString
        txtKODE.Text = GetFieldValue("STATUS_SERVICE", "SN='" & EscapeSql(txtSN.Text) & "'", "KODE", "").ToString
        txtTipeBarang.Text = GetFieldValue("STATUS_SERVICE", "SN='" & EscapeSql(txtSN.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSN.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on an empty serial opens the lookup. With text present, the form-level handler
            ' still turns Enter into Tab.
            If txtSN.Text = "" Then
                If ShowPrompt("Prompt Serial Number", "SELECT A.SN,A.NAMA FROM STATUS_SERVICE A " &
                              "WHERE A.LOKASI IN ('2') AND A.JFORM NOT IN ('S4B','S5B') AND A.MK='M' AND A.SUPP_EXTERNAL='" & EscapeSql(frmKembaliService.txtSupp.Text) & "'", "STATUS_SERVICE",
                         New String() {"Serial Number", "Nama"}, False, New String() {"SN"}, New Integer() {200, 230}, New Boolean() {True, True},
                         enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                    txtSN.Text = sValues(0)
                    txtKLP.Text = GetFieldValue("STATUS_SERVICE", "SN='" & EscapeSql(sValues(0)) & "'", "KLP", "").ToString
                    txtKODE.Text = GetFieldValue("STATUS_SERVICE", "SN='" & EscapeSql(sValues(0)) & "'", "KODE", "").ToString
                End If
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 opens the same lookup whether or not a serial is already typed.
            If ShowPrompt("Prompt Serial Number", "SELECT A.SN,A.NAMA FROM STATUS_SERVICE A " &
                          "WHERE A.LOKASI IN ('2') AND A.JFORM NOT IN ('S4B','S5B') AND A.MK='M' AND A.SUPP_EXTERNAL='" & EscapeSql(frmKembaliService.txtSupp.Text) & "'", "STATUS_SERVICE",
                     New String() {"Serial Number", "Nama"}, False, New String() {"SN"}, New Integer() {200, 230}, New Boolean() {True, True},
                     enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtSN.Text = sValues(0)
                txtKLP.Text = GetFieldValue("STATUS_SERVICE", "SN='" & EscapeSql(sValues(0)) & "'", "KLP", "").ToString
                txtKODE.Text = GetFieldValue("STATUS_SERVICE", "SN='" & EscapeSql(sValues(0)) & "'", "KODE", "").ToString
            End If
        End If
    End Sub

    Private Sub txtKeGD_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKeGD.ButtonClick
        ' The prompt's columns are NAMA then KODE, so index 1 of sValues is the warehouse code
        ' placed in txtKeGD.
        If ShowPrompt("Prompt Gudang", "SELECT NAMA,KODE FROM MGUDANG", "MGUDANG",
                      New String() {"Nama", "Kode"}, True, New String() {"KODE"}, New Integer() {200, 100}, New Boolean() {True, True},
                      enumMaster.GUDANG, eJTrans.Master, "", "") = True Then
            txtKeGD.Text = sValues(1)
        End If
    End Sub

    Private Sub txtKeGD_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKeGD.EditValueChanged
        ' Shows the warehouse name for the typed code, or "" when the code is not in MGUDANG. This
        ' name is written as NGD in the replacement inserts and updates.
        txtNamaKeGD.Text = GetFieldValue("MGUDANG", "KODE='" & EscapeSql(txtKeGD.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKeGD_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKeGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Or evaluates both sides, so the MGUDANG lookup runs even for an empty box. The
            ' prompt opens when the box is empty or holds an unknown code.
            If txtKeGD.Text = "" Or bValidFieldValue("MGUDANG", "KODE='" & EscapeSql(txtKeGD.Text) & "'") = False Then
                If ShowPrompt("Prompt Gudang", "SELECT NAMA,KODE FROM MGUDANG", "MGUDANG",
                              New String() {"Nama", "Kode"}, True, New String() {"KODE"}, New Integer() {200, 100}, New Boolean() {True, True},
                              enumMaster.GUDANG, eJTrans.Master, "", "") = True Then
                    txtKeGD.Text = sValues(1)
                End If
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", "SELECT NAMA,KODE FROM MGUDANG", "MGUDANG",
                          New String() {"Nama", "Kode"}, True, New String() {"KODE"}, New Integer() {200, 100}, New Boolean() {True, True},
                          enumMaster.GUDANG, eJTrans.Master, "", "") = True Then
                txtKeGD.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps the warehouse and HPP fields in step with SimpanData's rules. They are editable only
    ''' when the returned serial's STATUS_SN.MK is M and a replacement serial is present.
    ''' </summary>
    Private Sub txtSNGanti_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSNGanti.EditValueChanged
        ' The MK value of the returned serial (txtSN) is used, not that of the replacement.
        ' Editing the replacement therefore re-checks the original serial's status.
        Dim sSN As String = GetFieldValue("STATUS_SN", "SN='" & EscapeSql(txtSN.Text) & "'", "MK", "").ToString
        If sSN = "M" Then
            If txtSNGanti.Text <> "" Then
                txtKeGD.Properties.Buttons.Item(0).Visible = True
                txtKeGD.Properties.ReadOnly = False
                txtKeGD.TabStop = True
                txtNilaiHPP.Properties.ReadOnly = False
                txtNilaiHPP.TabStop = True
            Else
                ' Clearing the replacement resets the warehouse to "" and HPP to 0, so a later
                ' save does not carry stale values into TKEMBALISERVICEB.
                txtKeGD.Properties.Buttons.Item(0).Visible = False
                txtKeGD.Properties.ReadOnly = True
                txtKeGD.TabStop = False
                txtKeGD.Text = ""

                txtNilaiHPP.Properties.ReadOnly = True
                txtNilaiHPP.TabStop = False
                txtNilaiHPP.Value = 0
            End If
        Else
            ' When the returned serial is not MK M, the fields stay locked and reset even with a
            ' replacement entered, matching the branch in SimpanData that skips the warehouse
            ' check.
            txtKeGD.Properties.Buttons.Item(0).Visible = False
            txtKeGD.Properties.ReadOnly = True
            txtKeGD.TabStop = False
            txtKeGD.Text = ""

            txtNilaiHPP.Properties.ReadOnly = True
            txtNilaiHPP.TabStop = False
            txtNilaiHPP.Value = 0
        End If
    End Sub
End Class
