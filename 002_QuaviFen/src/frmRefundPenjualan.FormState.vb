' Provides the state helpers for the sales refund note: switching between browse and edit mode,
' clearing and reloading the header from TREFUNDJUALA, loading the detail grid from TREFUNDJUALB,
' and validating and saving the header. The mode switches call setTombol and LockedControl
' together. RefreshData fills the header and then calls RefreshGrid, which rebuilds the shared
' daTrading, cbTrading and dtTrading objects behind grdGrid. AutoloadPengajuan copies a sales
' invoice's lines and serial numbers into the current note. The command and key handlers call
' DataIsValid and go on to SimpanData only when it passes.
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.DXErrorProvider
Imports MySql.Data
Imports MySql.Data.MySqlClient
Partial Public Class frmRefundPenjualan
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Each toolbar button takes its icon by index from frmUtama's shared image lists, so the icons
    ''' depend on the order of images in those lists.
    ''' </summary>
    Private Sub SetIconToolbar()
        cmdTambah.ImageList = frmUtama.ToolbarImageList2
        cmdTambah.ImageIndex = 1
        cmdUbah.ImageList = frmUtama.ToolbarImageList2
        cmdUbah.ImageIndex = 2
        cmdHapus.ImageList = frmUtama.ToolbarImageList2
        cmdHapus.ImageIndex = 3
        cmdTabel.ImageList = frmUtama.ToolbarImageList2
        cmdTabel.ImageIndex = 4
        cmdCetak.ImageList = frmUtama.ToolbarImageList2
        cmdCetak.ImageIndex = 5
        cmdSimpan.ImageList = frmUtama.ToolbarImageList2
        cmdSimpan.ImageIndex = 6
        cmdKeluar.ImageList = frmUtama.ToolbarImageList2
        cmdKeluar.ImageIndex = 7
        SimpleButton10.ImageList = frmUtama.ImageEditForm
        SimpleButton10.ImageIndex = 0
        SimpleButton11.ImageList = frmUtama.ImageEditForm
        SimpleButton11.ImageIndex = 1
        SimpleButton12.ImageList = frmUtama.ImageEditForm
        SimpleButton12.ImageIndex = 2
    End Sub

    ''' <summary>
    ''' True gives browse mode: Add and Table are on, and Edit, Delete and Save are off. False gives
    ''' the reverse, and the edit callers then switch Edit and Delete off again themselves.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdTabel.Enabled = bCheck
        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck
    End Sub

    ''' <summary>
    ''' True opens the header fields and grid columns for editing and adds a new-item row at the
    ''' bottom of the grid. False makes them read-only and removes that row. txtNota, txtNamaToko,
    ''' dTBELI_s and txtNamaPelanggan stay read-only in both modes, and the lookup buttons on the
    ''' invoice and customer fields show only while unlocked.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        '1.No Nota,Gd
        txtNota.Properties.ReadOnly = True
        txtRef.Properties.ReadOnly = Not bLocked
        txtToko.Properties.ReadOnly = Not bLocked
        txtToko.Enabled = bLocked
        txtNamaToko.Properties.ReadOnly = True
        '2.Tgl Kirim,tipe
        dtTgl.Properties.ReadOnly = Not bLocked
        rbTipe.Properties.ReadOnly = Not bLocked
        dTBELI_d.Enabled = bLocked
        dTBELI_s.Properties.ReadOnly = True
        '3.NO Pengajuan, Pelanggan
        txtNoPengajuan.Properties.ReadOnly = Not bLocked
        txtNoPengajuan.Properties.Buttons(0).Visible = bLocked

        txtPelanggan.Properties.ReadOnly = Not bLocked
        txtPelanggan.Properties.Buttons(0).Visible = bLocked
        txtNamaPelanggan.Properties.ReadOnly = True
        '4.Keterangan
        txtKet.Properties.ReadOnly = Not bLocked

        '4.Grid Detil
        For I As Integer = 0 To GridView1.Columns.Count - 1
            GridView1.Columns(I).OptionsColumn.AllowEdit = bLocked
        Next
        If bLocked = False Then
            GridView1.OptionsView.NewItemRowPosition = NewItemRowPosition.None

        Else

            GridView1.OptionsView.NewItemRowPosition = NewItemRowPosition.Bottom
        End If
        'Label transaksi terkunci ,lock control
        lblLocked.Visible = False

        txtSearch.Properties.ReadOnly = Not bLocked

        PictureEdit1.Properties.ReadOnly = Not bLocked
        PictureEdit2.Properties.ReadOnly = Not bLocked

    End Sub

    ''' <summary>
    ''' rbTipe is reset to index 0 instead of being blanked. The grid is reloaded for an empty note
    ''' number instead of keeping the previous note's rows.
    ''' </summary>
    Private Sub ClearForm()
        txtNota.Text = ""
        txtRef.Text = ""
        txtNamaToko.Text = ""
        txtToko.Text = ""
        dtTgl.Text = ""
        rbTipe.SelectedIndex = 0
        dTBELI_d.Text = ""
        dTBELI_s.Text = ""
        txtNoPengajuan.Text = ""
        txtPelanggan.Text = ""
        txtNamaPelanggan.Text = ""
        txtKet.Text = ""
        lblCetak.Text = ""
        RefreshGrid("", "")
    End Sub

    ''' <summary>
    ''' If(sKey, "") turns Nothing into an empty key. When no header row matches, the form is
    ''' cleared. Otherwise the header is filled, the detail grid is reloaded, Edit and Delete are
    ''' enabled and the branch is passed to GetAttributToko. An exception, such as CDate failing on
    ''' a date column, is shown and leaves only the fields set before it filled.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Try

            sSQL = "SELECT * FROM TREFUNDJUALA WHERE NO_NOTA='" & MySqlHelper.EscapeString(If(sKey, "")) & "'"
            Dim DS As New DataSet
            DS = GetDataSet("TREFUNDJUALA", sSQL)
            If DS.Tables("TREFUNDJUALA").Rows.Count > 0 Then
                txtNota.Text = DS.Tables("TREFUNDJUALA").Rows(0).Item("NO_NOTA").ToString
                txtRef.Text = DS.Tables("TREFUNDJUALA").Rows(0).Item("REF").ToString
                txtToko.Text = DS.Tables("TREFUNDJUALA").Rows(0).Item("CABANG").ToString
                dtTgl.DateTime = CDate(DS.Tables("TREFUNDJUALA").Rows(0).Item("TGL"))
                dTBELI_d.DateTime = CDate(DS.Tables("TREFUNDJUALA").Rows(0).Item("TGL_JUAL_D"))
                rbTipe.SelectedIndex = CInt(DS.Tables("TREFUNDJUALA").Rows(0).Item("TIPE"))
                dTBELI_s.DateTime = CDate(DS.Tables("TREFUNDJUALA").Rows(0).Item("TGL_JUAL_S"))
                txtNoPengajuan.Text = DS.Tables("TREFUNDJUALA").Rows(0).Item("NO_PENGAJUAN").ToString
                txtPelanggan.Text = DS.Tables("TREFUNDJUALA").Rows(0).Item("PELANGGAN").ToString
                txtKet.Text = DS.Tables("TREFUNDJUALA").Rows(0).Item("KET").ToString
                lblCetak.Text = DS.Tables("TREFUNDJUALA").Rows(0).Item("ICETAK").ToString

                'cek lock trans
                If LockTransaksi(7, txtNota.Text, dtTgl.DateTime, False, True) = True Then
                    lblLocked.Visible = True
                Else
                    lblLocked.Visible = False
                End If

                RefreshGrid(txtNota.Text, "")
                cmdUbah.Enabled = True
                cmdHapus.Enabled = True

                GetAttributToko(DS.Tables("TREFUNDJUALA").Rows(0).Item("CABANG").ToString)
            Else
                ClearForm()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Builds the warehouse list for the grid's repLookGD editor. Warehouses with TIPE '1' are left
    ''' out, and IFNULL makes a NULL TIPE count as '0', so those warehouses stay in.
    ''' </summary>
    Private Sub SetLookUpGD()
        Try
            sSQL = "SELECT KODE AS GD,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "

            ' In a single-branch setup the list is narrowed only when MSYSTEM.MLOGIN_GD is "0" and
            ' the user has no 'SG' row in MLOGIN_GD. Such a user then sees only the warehouses
            ' listed for them in MLOGIN_GD.
            If bMultiCabang = False Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & MySqlHelper.EscapeString(sUserName) & "'") = False Then
                        sSQL = sSQL & "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & MySqlHelper.EscapeString(sUserName) & "')"
                    End If
                End If
            Else
                ' In a multi-branch setup only one branch's warehouses are listed: the code in
                ' txtToko when bAdaToko is set, otherwise the session's sToko.
                If bAdaToko = True Then
                    sSQL = sSQL & "AND CABANG='" & MySqlHelper.EscapeString(txtToko.Text) & "' "
                Else
                    sSQL = sSQL & "AND CABANG='" & MySqlHelper.EscapeString(sToko) & "' "
                End If
            End If
            Dim bs As BindingSource
            Dim ds As New DataSet
            Dim da As New MySqlDataAdapter(sSQL, CN)
            da.Fill(ds, "GD")
            bs = New BindingSource(ds, "GD")

            ' The columns are cleared first, so calling this again does not add the two columns a
            ' second time.
            repLookGD.Columns.Clear()
            repLookGD.DataSource = bs
            repLookGD.DisplayMember = "GD"
            repLookGD.ValueMember = "GD"
            repLookGD.PopupWidth = 450

            With repLookGD.Columns
                .Add(New LookUpColumnInfo("GD", 100, "Gudang"))
                .Add(New LookUpColumnInfo("NAMA", 350, "Nama"))
            End With
            repLookGD.SearchMode = SearchMode.AutoComplete
            ' Typing in the editor autocompletes against column 0, the GD code.
            repLookGD.AutoSearchColumnIndex = 0
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Sub RefreshGrid(ByVal sKey As String, Optional ByVal sSearch As String = "")
        Try

            ' sSearch is inserted as raw SQL between the note filter and ORDER BY. It must
            ' therefore be empty or a complete condition fragment that starts with AND.
            daTrading = New MySqlDataAdapter("SELECT * FROM TREFUNDJUALB WHERE NO_NOTA='" & MySqlHelper.EscapeString(If(sKey, "")) & "' " & sSearch & " ORDER BY RECNUM", CN)
            ' The command builder derives insert, update and delete commands from this SELECT, so
            ' grid edits in dtTrading can be written back through daTrading. Each call replaces
            ' all three shared objects.
            cbTrading = New MySqlCommandBuilder(daTrading)
            dtTrading = New DataTable
            daTrading.Fill(dtTrading)
            grdGrid.DataSource = dtTrading
            ' Focus returns to the row index held in iLastRow, and the serial-number grid is
            ' loaded for that row's RECNUM.
            GridView1.FocusedRowHandle = iLastRow
            ' Errors from loading the serials are ignored. For example, when no row is focused,
            ' GetRowCellValue gives Nothing and ToString throws, but the detail grid still shows.
            Try
                RefreshGridSN(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString)
            Catch ex As Exception

            End Try
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Copies each TJUALB line of the invoice in txtNoPengajuan into TREFUNDJUALB under the current
    ''' note. It then copies that line's serials from TJUALC into TREFUNDJUALC and updates each
    ''' serial's STATUS_SN row. An invoice with no lines inserts nothing. An error stops the copy at
    ''' the failing statement, and the rows inserted before it remain.
    ''' </summary>
    Private Sub AutoloadPengajuan()
        Try

            sSQL = "SELECT * FROM TJUALB WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtNoPengajuan.Text) & "'"
            Dim DS As New DataSet
            DS = GetDataSet("REFUND", sSQL)
            If DS.Tables("REFUND").Rows.Count > 0 Then
                For J As Integer = 0 To DS.Tables("REFUND").Rows.Count - 1

                    'insert ke detil barang
                    sSQL = "INSERT INTO TREFUNDJUALB(NO_NOTA,FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,HARGA_LAMA,HARGA,TOTAL,INPOS) VALUES (" & vbCrLf
                    sSQL = sSQL & "'" & MySqlHelper.EscapeString(txtNota.Text) & "',''," & vbCrLf   'NO_NOTA,FAKTUR
                    sSQL = sSQL & "'" & MySqlHelper.EscapeString(DS.Tables("REFUND").Rows(J).Item("KLP").ToString) & "','" & MySqlHelper.EscapeString(DS.Tables("REFUND").Rows(J).Item("KODE").ToString) & "'," & vbCrLf  'KLP,KODE
                    sSQL = sSQL & "'" & MySqlHelper.EscapeString(DS.Tables("REFUND").Rows(J).Item("TRACKING").ToString) & "','" & MySqlHelper.EscapeString(DS.Tables("REFUND").Rows(J).Item("NAMA").ToString) & "'," & vbCrLf  'TRACKING,NAMA
                    ' CInt rounds a fractional invoice quantity to a whole number before it is
                    ' stored as QTY.
                    sSQL = sSQL & "'" & MySqlHelper.EscapeString(DS.Tables("REFUND").Rows(J).Item("GD").ToString) & "'," & CInt(DS.Tables("REFUND").Rows(J).Item("QTY")) & "," & vbCrLf  'GD,QTY
                    ' HARGA_LAMA is written in invariant culture so the SQL always uses a dot as
                    ' the decimal point. HARGA and TOTAL start at 0, so a line with HARGA_LAMA
                    ' 50000 and QTY 2 gets TOTAL (50000-0)*2 = 100000 at save until HARGA is
                    ' filled in.
                    sSQL = sSQL & "'" & MySqlHelper.EscapeString(DS.Tables("REFUND").Rows(J).Item("SATUAN").ToString) & "'," & CDbl(DS.Tables("REFUND").Rows(J).Item("HARGA_LAMA")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",0,0," & vbCrLf  'SATUAN,HARGA_LAMA,HARGA,TOTAL
                    sSQL = sSQL & "'" & GetINPOS(DS.Tables("REFUND").Rows(J).Item("KLP").ToString & "." & DS.Tables("REFUND").Rows(J).Item("KODE").ToString) & "') " & vbCrLf  'INPOS
                    ExecuteSQL(sSQL)

                    ' The inner join keeps only serials whose RECNUM_BARANG matches this invoice
                    ' line's RECNUM, so a line without serials adds none.
                    sSQL = "SELECT B.*,C.SN,C.GD AS GD_SN FROM TJUALB B INNER JOIN TJUALC C ON B.NO_FAKTUR=C.NO_FAKTUR AND B.RECNUM=C.RECNUM_BARANG WHERE B.NO_FAKTUR='" & MySqlHelper.EscapeString(txtNoPengajuan.Text) & "' AND B.RECNUM='" & MySqlHelper.EscapeString(DS.Tables("REFUND").Rows(J).Item("RECNUM").ToString) & "'"
                    Dim dsc As New DataSet
                    dsc = GetDataSet("REFUND", sSQL)
                    If dsc.Tables("REFUND").Rows.Count > 0 Then
                        For K As Integer = 0 To dsc.Tables("REFUND").Rows.Count - 1
                            Dim sklp As String = dsc.Tables("REFUND").Rows(K).Item("KLP").ToString
                            Dim skode As String = dsc.Tables("REFUND").Rows(K).Item("KODE").ToString
                            Dim sFaktur As String = dsc.Tables("REFUND").Rows(K).Item("FAKTUR").ToString
                            Dim sSN As String = dsc.Tables("REFUND").Rows(K).Item("SN").ToString
                            Dim sGD As String = dsc.Tables("REFUND").Rows(K).Item("GD_SN").ToString
                            ' Each serial is tied to the highest RECNUM in all of TREFUNDJUALB,
                            ' which the code treats as the detail row inserted just above. This
                            ' lookup runs once per serial.
                            Dim sRecnum As String = GetFieldValue("TREFUNDJUALB", "", "MAX(RECNUM)", "").ToString
                            Dim sINPOS As String = GetINPOS(sSN)

                            sSQL = "INSERT INTO TREFUNDJUALC(RECNUM_BARANG,NO_NOTA,KLP,KODE,SN,GD,DOE,INPOS) VALUES (" & vbCrLf
                            sSQL = sSQL & "'" & MySqlHelper.EscapeString(sRecnum) & "','" & MySqlHelper.EscapeString(txtNota.Text) & "','" & MySqlHelper.EscapeString(sklp) & "','" & MySqlHelper.EscapeString(skode) & "','" & MySqlHelper.EscapeString(sSN) & "','" & MySqlHelper.EscapeString(sGD) & "','" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "','" & sINPOS & "') " & vbCrLf
                            ExecuteSQL(sSQL)

                            ' BUKTI and HARGA come from the form fields snNota and snHarga as they
                            ' stand at this moment. The reference, date, customer and note text
                            ' come from the header controls.
                            sSQL = "UPDATE STATUS_SN SET MK='K',INPOS='" & sINPOS & "',JFORM='J',NFORM='Refund Penjualan',BUKTI='" & snNota & "',REF='" & MySqlHelper.EscapeString(txtRef.Text) & "',"
                            sSQL = sSQL & "TGL='" & dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',RELASI='" & MySqlHelper.EscapeString(txtPelanggan.Text) & "',NRELASI='" & MySqlHelper.EscapeString(txtNamaPelanggan.Text) & "',"
                            sSQL = sSQL & "HARGA=" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",KET='" & MySqlHelper.EscapeString(txtKet.Text) & "' WHERE SN='" & MySqlHelper.EscapeString(sSN) & "'"
                            ExecuteSQL(sSQL)


                        Next
                    End If

                Next

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the header to TREFUNDJUALA: the first save of a new note inserts it (print count 0,
    ''' the session shop and the creating user), every later save updates it. TIPE is the index of
    ''' rbTipe, as RefreshData reads it back.
    ''' </summary>
    Private Sub SimpanData()
        ' oNilai is indexed by parameter number. The UPDATE uses @p0 to @p9 and @p11, and @p10
        ' (input time) and @p12 (sToko as TOKO) matter only to the INSERT. sUserName at @p9 is
        ' USER_EDIT on update and USER_NAME on insert. CABANG is txtToko when bAdaToko is set and
        ' sToko otherwise.
        Dim oNilai() As Object = {txtRef.Text, IIf(bAdaToko, txtToko.Text, sToko), dtTgl.DateTime, dTBELI_d.DateTime, dTBELI_s.DateTime, rbTipe.SelectedIndex.ToString,
                                  txtNoPengajuan.Text, txtPelanggan.Text, txtKet.Text, sUserName, Now, txtNota.Text, sToko}
        ' The INSERT runs only when ExecuteSQLParam returns 0 for the UPDATE, and that is how a
        ' note without a header row is detected.
        If ExecuteSQLParam("UPDATE TREFUNDJUALA SET REF=@p0,CABANG=@p1,TGL=@p2,TGL_JUAL_D=@p3,TGL_JUAL_S=@p4,TIPE=@p5,NO_PENGAJUAN=@p6,PELANGGAN=@p7,KET=@p8," &
                           "USER_EDIT=@p9 WHERE NO_NOTA=@p11", oNilai) = 0 Then
            ExecuteSQLParam("INSERT INTO TREFUNDJUALA(REF,CABANG,TGL,TGL_JUAL_D,TGL_JUAL_S,TIPE,NO_PENGAJUAN,PELANGGAN,KET,USER_NAME,TGL_INPUT,NO_NOTA,TOKO,ICETAK) " &
                            "VALUES(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11,@p12,0)", oNilai)
        End If
    End Sub

    ''' <summary>
    ''' Checks the header in a fixed order and stops at the first failure, showing a message and
    ''' focusing the field concerned. On an exception the message is shown and the function ends
    ''' without reaching a Return, so it yields False.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            If bTrial = True Then
                sSQL = "SELECT COUNT(NO_NOTA) AS JUMLAH FROM TREFUNDJUALA"
                Dim DS As New DataSet
                DS = GetDataSet("TREFUNDJUALA", sSQL)

                ' The count covers every note in the table, not only this user's or branch's: 1500
                ' notes still pass and 1501 are refused.
                If CDbl(DS.Tables("TREFUNDJUALA").Rows(0).Item("JUMLAH")) > 1500 Then
                    MsgBox("Ini adalah program trial. Semua transaksi hanya dibatasi sampai 1500 transaksi saja.")
                    Return False
                End If
            End If

            ' An empty invoice number is allowed. A filled one must exist in TJUALA.
            If txtNoPengajuan.Text = "" Then
                'kalo gak pake faktur asli
            Else
                If bValidFieldValue("TJUALA", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtNoPengajuan.Text) & "'") = False Then
                    MsgBox("Salah pengisian di kolom Dari Penjualan.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                    txtNoPengajuan.Focus()
                    Return False
                End If
            End If

            If txtPelanggan.Text = "" Then
                MsgBox("Pelanggan tidak boleh kosong.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                txtPelanggan.Focus() : Return False
            End If

            ' Unlike the customer picker on the entry field, this check does not require AKTIF=1,
            ' so an inactive customer code that is saved through this check still passes.
            If bValidFieldValue("MPELANGGAN", "KODE='" & MySqlHelper.EscapeString(txtPelanggan.Text) & "'") = False Then
                MsgBox("Salah pengisian di kolom Pelanggan.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                txtPelanggan.Focus() : Return False
            End If

            If bAdaToko = True Then
                If txtToko.Text = "" Then
                    MsgBox("Cabang tidak boleh kosong.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                    txtToko.Focus() : Return False
                Else
                    ' The head-office code sTokoPusat is accepted without a lookup in MCABANG.
                    If txtToko.Text <> sTokoPusat Then
                        If bValidFieldValue("MCABANG", "KODE='" & MySqlHelper.EscapeString(txtToko.Text) & "'") = False Then
                            MsgBox("Salah pengisian di kolom cabang.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                            txtToko.Focus() : Return False
                        End If
                    End If
                End If
            End If

            ' The full date and time is compared with Now, so a later hour on today's date is also
            ' refused.
            If dtTgl.DateTime > Now Then
                MsgBox("Invalid Periode. Tanggal tidak bisa lebih besar dari tanggal hari ini.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                dtTgl.Focus() : Return False
            End If

            ' MUNDUR_TGL sets how far back dtTgl may go, and each block subtracts one first. A
            ' value of 1 allows only a date that DateDiff counts as zero days back, and 3 allows
            ' up to 2 days back. A new note is measured from Now and an edited note from its
            ' stored TGL_INPUT. A value of 0 or less skips both checks.
            Dim iUM As Integer = CInt(GetFieldValue("MSYSTEM", "", "MUNDUR_TGL", ""))
            If iUM = 1 Then
                iUM = iUM - 1
                If bEdit = False Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Now) > iUM Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal hari ini.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                        dtTgl.Focus() : Return False
                    End If
                Else 'up
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, CDate(GetFieldValue("TREFUNDJUALA", "NO_NOTA='" & MySqlHelper.EscapeString(txtNota.Text) & "'", "TGL_INPUT", ""))) > iUM Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal input faktur.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                        dtTgl.Focus() : Return False
                    End If
                End If
            End If

            ' The block above has already lowered a value of 1 to 0, so only values of 2 or more
            ' reach here. For example, MUNDUR_TGL 4 becomes 3, and a date 4 days back is refused
            ' with a message naming H-3.
            If iUM > 1 Then
                iUM = iUM - 1
                If bEdit = False Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Now) > iUM Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & iUM & "hari (H-" & iUM & "), dari tanggal hari ini.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                        dtTgl.Focus() : Return False
                    End If
                Else 'up
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, CDate(GetFieldValue("TREFUNDJUALA", "NO_NOTA='" & MySqlHelper.EscapeString(txtNota.Text) & "'", "TGL_INPUT", ""))) > iUM Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & iUM & "hari (H-" & iUM & "), dari tanggal input faktur.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                        dtTgl.Focus() : Return False
                    End If
                End If
            End If

            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Function

End Class
