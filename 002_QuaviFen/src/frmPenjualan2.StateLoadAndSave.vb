' Loads, clears, edits and saves one sales invoice: a header row in TJUALA and its line rows in
' TJUALB, both keyed by NO_FAKTUR. RefreshData fills the header controls and then calls
' RefreshGrid for the lines, or falls back to ClearForm when the invoice number is not found.
' HitungTotal adds up the saved line totals, recomputes the net amount and passes it to
' SimpanData, which updates the header or inserts it. LockedControl and setTombol switch the form
' between browsing and editing. The grid's adapter, command builder and table are form fields that
' RefreshGrid replaces on each call.
Imports MySql.Data.MySqlClient
Imports BELREVEX.CELLULAR

Partial Public Class frmPenjualan2
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The toolbar buttons take their images from frmUtama.ToolbarImageList2 and the edit buttons
    ''' from frmUtama.ImageEditForm, so the indexes must match the order of those shared lists.
    ''' </summary>
    Private Sub SetIconToolbar()
        cmdTambah.ImageList = frmUtama.ToolbarImageList2 : cmdTambah.ImageIndex = 1
        cmdUbah.ImageList = frmUtama.ToolbarImageList2 : cmdUbah.ImageIndex = 2
        cmdHapus.ImageList = frmUtama.ToolbarImageList2 : cmdHapus.ImageIndex = 3
        cmdTabel.ImageList = frmUtama.ToolbarImageList2 : cmdTabel.ImageIndex = 4
        cmdCetak.ImageList = frmUtama.ToolbarImageList2 : cmdCetak.ImageIndex = 5
        cmdSimpan.ImageList = frmUtama.ToolbarImageList2 : cmdSimpan.ImageIndex = 6
        cmdKeluar.ImageList = frmUtama.ToolbarImageList2 : cmdKeluar.ImageIndex = 7
        SimpleButton10.ImageList = frmUtama.ImageEditForm : SimpleButton10.ImageIndex = 0
        SimpleButton11.ImageList = frmUtama.ImageEditForm : SimpleButton11.ImageIndex = 1
        SimpleButton12.ImageList = frmUtama.ImageEditForm : SimpleButton12.ImageIndex = 2
        SimpleButton13.ImageList = frmUtama.ImageEditForm : SimpleButton13.ImageIndex = 4
    End Sub
    ''' <summary>
    ''' True gives browse mode: only Add and Table are enabled. False gives edit mode: Edit, Delete
    ''' and Save are enabled. The two sets are always opposite.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdTabel.Enabled = bCheck

        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck
    End Sub
    ''' <summary>
    ''' bLocked = True makes the fields editable, and False makes them read-only. Invoice number,
    ''' shop name, due date, customer and salesman names, tax amount and net amount stay read-only
    ''' in both cases, because they are derived or looked up.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        txtFaktur.Properties.ReadOnly = True
        txtRef.Properties.ReadOnly = Not bLocked
        txtToko.Properties.ReadOnly = Not bLocked
        txtToko.Enabled = bLocked
        txtNamaToko.Properties.ReadOnly = True
        dtTgl.Properties.ReadOnly = Not bLocked
        dtTgl2.Properties.ReadOnly = Not bLocked
        txtTerm.Properties.ReadOnly = Not bLocked
        dtJTGL.Properties.ReadOnly = True
        txtPelanggan.Properties.ReadOnly = Not bLocked
        txtPelanggan.Properties.Buttons(0).Visible = bLocked
        txtNamaPelanggan.Properties.ReadOnly = True
        txtSalesman.Properties.ReadOnly = Not bLocked
        txtSalesman.Properties.Buttons(0).Visible = bLocked
        txtNamaSalesman.Properties.ReadOnly = True
        txtKet.Properties.ReadOnly = Not bLocked
        txtDiscPersen.Properties.ReadOnly = Not bLocked
        txtDisc.Properties.ReadOnly = Not bLocked
        txtOngkos.Properties.ReadOnly = Not bLocked
        txtPpnPersen.Properties.ReadOnly = Not bLocked
        txtPpn.Properties.ReadOnly = True
        txtLain2.Properties.ReadOnly = Not bLocked
        txtNetto.Properties.ReadOnly = True
        ' The grid only allows editing and offers a new-item row at the bottom when the form is
        ' editable.
        For i As Integer = 0 To GridView1.Columns.Count - 1
            GridView1.Columns(i).OptionsColumn.AllowEdit = bLocked
        Next
        If Not bLocked Then
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None
        Else : GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        End If
        ' These resets run on every call. RefreshData sets lblLocked again afterwards, so that
        ' call must come after this method.
        PanelCetak.Visible = False
        lblLocked.Visible = False
        bJatuhTempo = False
        lblCetak.Properties.ReadOnly = True

        txtSearch.Properties.ReadOnly = Not bLocked
        PictureEdit1.Properties.ReadOnly = Not bLocked
        PictureEdit2.Properties.ReadOnly = Not bLocked
    End Sub
    ''' <summary>
    ''' Resets every header control, including the walk-in customer fields. It then rebinds the grid
    ''' to key "", so the lines of the previous invoice no longer stay on screen.
    ''' </summary>
    Private Sub ClearForm()
        txtFaktur.Text = ""
        txtRef.Text = ""
        txtNamaToko.Text = ""
        txtToko.Text = ""
        dtTgl.Text = ""
        dtTgl2.Text = ""
        txtTerm.Value = 0
        dtJTGL.Text = ""
        txtPelanggan.Text = ""
        txtNamaPelanggan.Text = ""
        txtSalesman.Text = ""
        txtNamaSalesman.Text = ""
        txtKet.Text = ""
        txtDiscPersen.Value = 0
        txtDisc.Value = 0
        txtOngkos.Value = 0
        txtPpnPersen.Value = 0
        txtPpn.Value = 0
        txtLain2.Value = 0
        txtNetto.Value = 0
        lblCetak.Text = ""
        txtNamaUmum.Text = ""
        txtAL1Umum.Text = ""
        txtAL2Umum.Text = ""
        txtTelpUmum.Text = ""

        RefreshGrid("")
    End Sub
    ''' <summary>
    ''' Reads row 0 of the header for sKey. A NULL in TGL, TGL2 or JTGL, or in a numeric column,
    ''' fails its conversion. The catch then shows the error, and controls already set keep their
    ''' new values.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Try
            sSQL = "SELECT * FROM TJUALA WHERE NO_FAKTUR='" & EscapeSql(sKey) & "'"
            Dim rsTmp As New DataSet
            rsTmp = GetDataSet("TJUALA", sSQL)
            If rsTmp.Tables("TJUALA").Rows.Count > 0 Then
                txtFaktur.Text = rsTmp.Tables("TJUALA").Rows(0).Item("NO_FAKTUR").ToString
                txtRef.Text = rsTmp.Tables("TJUALA").Rows(0).Item("REF").ToString
                txtToko.Text = rsTmp.Tables("TJUALA").Rows(0).Item("CABANG").ToString
                dtTgl.DateTime = rsTmp.Tables("TJUALA").Rows(0).Item("TGL")
                dtTgl2.DateTime = rsTmp.Tables("TJUALA").Rows(0).Item("TGL2")
                txtTerm.Value = CInt(rsTmp.Tables("TJUALA").Rows(0).Item("TERM"))
                dtJTGL.DateTime = rsTmp.Tables("TJUALA").Rows(0).Item("JTGL")
                txtPelanggan.Text = rsTmp.Tables("TJUALA").Rows(0).Item("PELANGGAN").ToString
                txtSalesman.Text = rsTmp.Tables("TJUALA").Rows(0).Item("SALESMAN").ToString
                txtKet.Text = rsTmp.Tables("TJUALA").Rows(0).Item("KET").ToString
                txtDiscPersen.Value = CDbl(rsTmp.Tables("TJUALA").Rows(0).Item("DISC_PERSEN"))
                txtDisc.Value = CDbl(rsTmp.Tables("TJUALA").Rows(0).Item("DISC"))
                txtOngkos.Value = CDbl(rsTmp.Tables("TJUALA").Rows(0).Item("ONGKOS"))
                txtPpnPersen.Value = CDbl(rsTmp.Tables("TJUALA").Rows(0).Item("PPN"))
                txtPpn.Value = CDbl(rsTmp.Tables("TJUALA").Rows(0).Item("NILAI_PPN"))
                txtLain2.Value = CDbl(rsTmp.Tables("TJUALA").Rows(0).Item("LAIN2"))
                txtNetto.Value = CDbl(rsTmp.Tables("TJUALA").Rows(0).Item("NETTO"))
                lblCetak.Text = rsTmp.Tables("TJUALA").Rows(0).Item("ICETAK").ToString
                ' The walk-in name and address fields are only filled when the customer code
                ' matches MSYSTEM's KODE_UMUM, compared without case. Replace removes every "- "
                ' in the name, not just the leading one.
                If txtPelanggan.Text.ToUpper = GetFieldValue("MSYSTEM", "", "KODE_UMUM", "").ToString.ToUpper Then
                    txtNamaUmum.Text = rsTmp.Tables("TJUALA").Rows(0).Item("NAMA_UMUM").ToString.Replace("- ", "")
                    txtAL1Umum.Text = rsTmp.Tables("TJUALA").Rows(0).Item("AL1_UMUM").ToString
                    txtAL2Umum.Text = rsTmp.Tables("TJUALA").Rows(0).Item("AL2_UMUM").ToString
                    txtTelpUmum.Text = rsTmp.Tables("TJUALA").Rows(0).Item("TELP_UMUM").ToString
                End If
                ' LockTransaksi decides whether this invoice, for its date, is shown with the lock
                ' label.
                If LockTransaksi(2, txtFaktur.Text, dtTgl.DateTime, False, True) Then
                    lblLocked.Visible = True
                Else : lblLocked.Visible = False
                End If
                RefreshGrid(txtFaktur.Text)
                cmdUbah.Enabled = True
                cmdHapus.Enabled = True
                ' Line rows, the edit and delete buttons, and the shop attributes are only loaded
                ' for an invoice that exists. A missing key clears the whole form instead.
                GetAttributToko(rsTmp.Tables("TJUALA").Rows(0).Item("CABANG").ToString)
            Else : ClearForm()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Builds the warehouse lookup for the grid. The list leaves out TIPE '1', and a NULL TIPE
    ''' counts as '0'. The clauses appended below rely on the trailing space in this base query.
    ''' </summary>
    Private Sub SetLookUpGD()
        Try
            Dim bsTmp As BindingSource
            Dim rsTmp As New DataSet
            Dim daTmp As MySqlDataAdapter

            sSQL = "SELECT KODE AS GD,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
            ' ADMINISTRATOR sees every warehouse. Other users in single-branch mode are limited to
            ' the warehouses listed for them in MLOGIN_GD. That limit applies only when
            ' MSYSTEM.MLOGIN_GD is "0" and the user has no GD='SG' row. In multi-branch mode,
            ' users are limited to the session branch sToko unless bAdaToko is set.
            If sUserName.ToUpper <> "ADMINISTRATOR" Then
                If Not bMultiCabang Then
                    If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                        If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & EscapeSql(sUserName) & "'") Then
                            sSQL = sSQL & "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & EscapeSql(sUserName) & "')"
                        End If
                    End If
                Else
                    If Not bAdaToko Then
                        sSQL = sSQL & "AND CABANG='" & EscapeSql(sToko) & "' "
                    End If
                End If
            End If
            daTmp = New MySqlDataAdapter(sSQL, CN)
            daTmp.Fill(rsTmp, "GD")
            bsTmp = New BindingSource(rsTmp, "GD")

            ' The columns are cleared first so that repeated calls do not add the Gudang and Nama
            ' columns twice. Typing auto-completes against the warehouse code in column 0.
            repLookGD.Columns.Clear()
            repLookGD.DataSource = bsTmp
            repLookGD.DisplayMember = "GD"
            repLookGD.ValueMember = "GD"
            repLookGD.PopupWidth = 450
            With repLookGD.Columns
                .Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("GD", 100, "Gudang"))
                .Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NAMA", 350, "Nama"))
            End With
            repLookGD.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            repLookGD.AutoSearchColumnIndex = 0
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Public Sub HitungTotal()
        Dim dTotalLL As Double
        If Not bValidFieldValue("TJUALA", "NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'") Then Exit Sub
        Dim rsTmp As New DataSet
        rsTmp = GetDataSet("TJUALB", "SELECT IFNULL(SUM(TOTAL),0) AS TOTAL FROM TJUALB WHERE NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'")
        dTotalLL = CDbl(rsTmp.Tables("TJUALB").Rows(0).Item("TOTAL"))
        txtNetto.Value = CDec(dTotalLL - txtDisc.Value + (txtOngkos.Value + txtPpn.Value + txtLain2.Value))
        SimpanData()
    End Sub
    ''' <summary>
    ''' Writes the header to TJUALA. The first save of a new invoice inserts it (JFORM 1, print
    ''' count 0, the session shop and the creating user); every later save, HitungTotal's
    ''' included, updates it. The walk-in name is stored with the "- " prefix that RefreshData
    ''' strips.
    ''' </summary>
    Private Sub SimpanData()
        ' The array position is the parameter number. @p20 (user) fills both user columns, and
        ' @p21 (now) is the edit time on update and the input time on insert. @p22 is the invoice
        ' key. @p23, the session shop, is only used by the insert. CABANG takes the chosen shop
        ' only when bAdaToko is set.
        Dim oNilai() As Object = {txtRef.Text, IIf(bAdaToko, txtToko.Text, sToko), dtTgl.DateTime, dtTgl2.DateTime, txtTerm.Value, dtJTGL.DateTime,
                                  txtPelanggan.Text, txtSalesman.Text, txtKet.Text, txtDiscPersen.Value, txtDisc.Value, txtOngkos.Value, txtPpnPersen.Value,
                                  txtPpn.Value, txtLain2.Value, txtNetto.Value, IIf(txtNamaUmum.Text = "", "", "- " & txtNamaUmum.Text), txtAL1Umum.Text,
                                  txtAL2Umum.Text, txtTelpUmum.Text, sUserName, Now, txtFaktur.Text, sToko}
        ' A result of 0 rows from the update is treated as "no header yet" and triggers the
        ' insert.
        If ExecuteSQLParam("UPDATE TJUALA SET REF=@p0,CABANG=@p1,TGL=@p2,TGL2=@p3,TERM=@p4,JTGL=@p5,PELANGGAN=@p6,SALESMAN=@p7,KET=@p8," &
                           "DISC_PERSEN=@p9,DISC=@p10,ONGKOS=@p11,PPN=@p12,NILAI_PPN=@p13,LAIN2=@p14,NETTO=@p15,NAMA_UMUM=@p16,AL1_UMUM=@p17," &
                           "AL2_UMUM=@p18,TELP_UMUM=@p19,USER_EDIT=@p20,LAST_USER=@p20,TGL_EDIT=@p21 WHERE NO_FAKTUR=@p22", oNilai) = 0 Then
            ExecuteSQLParam("INSERT INTO TJUALA(REF,CABANG,TGL,TGL2,TERM,JTGL,PELANGGAN,SALESMAN,KET,DISC_PERSEN,DISC,ONGKOS,PPN,NILAI_PPN,LAIN2,NETTO," &
                            "NAMA_UMUM,AL1_UMUM,AL2_UMUM,TELP_UMUM,USER_NAME,LAST_USER,TGL_INPUT,NO_FAKTUR,TOKO,JFORM,ICETAK) VALUES(@p0,@p1,@p2,@p3,@p4," &
                            "@p5,@p6,@p7,@p8,@p9,@p10,@p11,@p12,@p13,@p14,@p15,@p16,@p17,@p18,@p19,@p20,@p20,@p21,@p22,@p23,'1',0)", oNilai)
        End If
    End Sub
    ''' <summary>
    ''' sSearch is appended directly after the NO_FAKTUR condition, so callers must pass either ""
    ''' or a fragment that starts with AND. Rows come back in RECNUM order.
    ''' </summary>
    Public Sub RefreshGrid(ByVal sKey As String, Optional ByVal sSearch As String = "")
        Try
            daTrading = New MySqlDataAdapter("SELECT * FROM TJUALB WHERE NO_FAKTUR='" & EscapeSql(sKey) & "' " & sSearch & " ORDER BY RECNUM", CN)
            ' The command builder gives daTrading its insert, update and delete commands. Other
            ' code can therefore write dtTrading back through this adapter, and each call replaces
            ' all three fields.
            cbTrading = New MySqlCommandBuilder(daTrading)
            dtTrading = New DataTable
            daTrading.Fill(dtTrading)
            grdGrid.DataSource = dtTrading

            ' Focus returns to the row stored in iLastRow after the grid is rebound.
            GridView1.FocusedRowHandle = iLastRow

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
