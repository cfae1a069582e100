' Loads, shows, clears and saves one invoice, with its header in TGANTIRETUR2A and its lines in
' TGANTIRETUR2B, and switches the form between browse and input mode. RefreshData fills the header
' from the database and then calls RefreshGrid, which reloads the lines, sums their TOTAL into
' txtTotal and writes that sum back to the header's NETTO. ClearForm follows the same path with an
' empty key. LockedControl and setTombol set which fields and buttons are usable. SetLookUpGD
' fills the warehouse lookup, and QueryPiutang builds SQL for the customer's open receivables. The
' shared sSQL field is overwritten by RefreshData, SetLookUpGD and QueryPiutang.
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraEditors.Repository
Imports BELREVEX.CELLULAR

Partial Public Class frmGantiRetur2
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Toolbar buttons take images 1 to 7 from ToolbarImageList2, while the three row-action
    ''' buttons use images 0 to 2 of the separate ImageEditForm list.
    ''' </summary>
    Private Sub SetIconToolbar()
        With cmdTambah
            .ImageList = frmUtama.ToolbarImageList2
            .ImageIndex = 1
        End With
        With cmdUbah
            .ImageList = frmUtama.ToolbarImageList2
            .ImageIndex = 2
        End With
        With cmdHapus
            .ImageList = frmUtama.ToolbarImageList2
            .ImageIndex = 3
        End With
        With cmdTabel
            .ImageList = frmUtama.ToolbarImageList2
            .ImageIndex = 4
        End With
        With cmdCetak
            .ImageList = frmUtama.ToolbarImageList2
            .ImageIndex = 5
        End With
        With cmdSimpan
            .ImageList = frmUtama.ToolbarImageList2
            .ImageIndex = 6
        End With
        With cmdKeluar
            .ImageList = frmUtama.ToolbarImageList2
            .ImageIndex = 7
        End With


        With SimpleButton10
            .ImageList = frmUtama.ImageEditForm
            .ImageIndex = 0
        End With
        With SimpleButton11
            .ImageList = frmUtama.ImageEditForm
            .ImageIndex = 1
        End With
        With SimpleButton12
            .ImageList = frmUtama.ImageEditForm
            .ImageIndex = 2
        End With
    End Sub

    ''' <summary>
    ''' True is browse mode, where add and table are enabled and edit, delete and save are disabled.
    ''' False reverses this. Print and exit are never changed here.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck

        cmdTabel.Enabled = bCheck

        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck

    End Sub

    ''' <summary>
    ''' A True bLocked opens the fields for input and False makes them read-only. The invoice
    ''' number, looked-up names, due date and print count stay read-only in both modes.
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
        ' The due date is never typed, because dtTgl2_EditValueChanged derives it from dtTgl and
        ' the term.
        dtJTGL.Properties.ReadOnly = True

        txtPelanggan.Properties.ReadOnly = Not bLocked
        txtPelanggan.Properties.Buttons(0).Visible = bLocked
        txtNamaPelanggan.Properties.ReadOnly = True

        txtSalesman.Properties.ReadOnly = Not bLocked
        txtSalesman.Properties.Buttons(0).Visible = bLocked
        txtNamaSalesman.Properties.ReadOnly = True

        txtKet.Properties.ReadOnly = Not bLocked

        ' Each grid column follows the same mode, so no cell can be edited while browsing.
        For I = 0 To GridView1.Columns.Count - 1
            GridView1.Columns(I).OptionsColumn.AllowEdit = bLocked
        Next

        ' The blank row for adding a line appears only in input mode.
        If Not bLocked Then
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None
        Else
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        End If

        ' Both panels are hidden in either mode. RefreshData shows lblLocked again when the
        ' invoice is locked.
        PanelCetak.Visible = False
        lblLocked.Visible = False

        bJatuhTempo = False

        lblCetak.Properties.ReadOnly = True
        txtSearch.Properties.ReadOnly = Not bLocked

        PictureEdit1.Properties.ReadOnly = Not bLocked
        PictureEdit2.Properties.ReadOnly = Not bLocked
    End Sub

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
        lblCetak.Text = ""

        txtNamaUmum.Text = ""
        txtAL1Umum.Text = ""
        txtAL2Umum.Text = ""
        txtTelpUmum.Text = ""

        ' txtFaktur is already empty here, so the grid loads only lines with an empty NO_FAKTUR,
        ' and the total is summed for that same empty key.
        RefreshGrid("")
    End Sub

    ''' <summary>
    ''' Writes the header: a new document gets JFORM 1 (the one the table prompt lists), its user
    ''' and input time; a saved one its editing user.
    ''' </summary>
    Private Sub SimpanData()
        ' NETTO is taken from txtTotal, which RefreshGrid keeps equal to the sum of the stored
        ' line totals.
        ServiceSQL.Simpan("TGANTIRETUR2A", "NO_FAKTUR", txtFaktur.Text, New Dictionary(Of String, Object) From {
            {"CABANG", If(bAdaToko, txtToko.Text, sToko)}, {"REF", txtRef.Text}, {"TGL", dtTgl.DateTime},
            {"TGL2", dtTgl2.DateTime}, {"TERM", txtTerm.Value}, {"JTGL", dtJTGL.DateTime},
            {"PELANGGAN", txtPelanggan.Text}, {"SALESMAN", txtSalesman.Text}, {"KET", txtKet.Text},
            {"NETTO", txtTotal.Value}, {"NAMA_UMUM", txtNamaUmum.Text}, {"AL1_UMUM", txtAL1Umum.Text},
            {"AL2_UMUM", txtAL2Umum.Text}, {"TELP_UMUM", txtTelpUmum.Text}},
            Function() New Dictionary(Of String, Object) From {{"JFORM", "1"}, {"USER_NAME", sUserName}, {"TGL_INPUT", Now}},
            New Dictionary(Of String, Object) From {{"USER_EDIT", sUserName}})
    End Sub

    ''' <summary>
    ''' A missing invoice clears the form instead of leaving the old values on screen.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Try
            sSQL = "SELECT * FROM TGANTIRETUR2A WHERE NO_FAKTUR='" & SqlText(sKey) & "'"
            Dim data As New DataSet
            data = GetDataSet("TGANTIRETUR2A", sSQL)
            If data.Tables("TGANTIRETUR2A").Rows.Count > 0 Then
                txtFaktur.Text = data.Tables("TGANTIRETUR2A").Rows(0).Item("NO_FAKTUR").ToString
                txtRef.Text = data.Tables("TGANTIRETUR2A").Rows(0).Item("REF").ToString

                txtToko.Text = data.Tables("TGANTIRETUR2A").Rows(0).Item("CABANG").ToString
                ' CDate and CInt throw on a null TGL, TGL2, TERM or JTGL. The Catch then shows the
                ' message with only the earlier fields filled.
                dtTgl.DateTime = CDate(data.Tables("TGANTIRETUR2A").Rows(0).Item("TGL"))
                dtTgl2.DateTime = CDate(data.Tables("TGANTIRETUR2A").Rows(0).Item("TGL2"))
                txtTerm.Value = CInt(data.Tables("TGANTIRETUR2A").Rows(0).Item("TERM"))
                dtJTGL.DateTime = CDate(data.Tables("TGANTIRETUR2A").Rows(0).Item("JTGL"))

                txtPelanggan.Text = data.Tables("TGANTIRETUR2A").Rows(0).Item("PELANGGAN").ToString
                txtSalesman.Text = data.Tables("TGANTIRETUR2A").Rows(0).Item("SALESMAN").ToString
                txtKet.Text = data.Tables("TGANTIRETUR2A").Rows(0).Item("KET").ToString
                lblCetak.Text = data.Tables("TGANTIRETUR2A").Rows(0).Item("ICETAK").ToString

                ' The free-text name and address are loaded only for the walk-in customer code
                ' from MSYSTEM, compared case-insensitively. For any other customer those fields
                ' keep their previous values.
                If txtPelanggan.Text.ToUpper = GetFieldValue("MSYSTEM", "", "KODE_UMUM", "").ToString.ToUpper Then
                    txtNamaUmum.Text = data.Tables("TGANTIRETUR2A").Rows(0).Item("NAMA_UMUM").ToString.Replace("- ", "")
                    txtAL1Umum.Text = data.Tables("TGANTIRETUR2A").Rows(0).Item("AL1_UMUM").ToString
                    txtAL2Umum.Text = data.Tables("TGANTIRETUR2A").Rows(0).Item("AL2_UMUM").ToString
                    txtTelpUmum.Text = data.Tables("TGANTIRETUR2A").Rows(0).Item("TELP_UMUM").ToString
                End If

                'CEK TRANSAKSI SUDAH DI KUNCI/BELUM
                If LockTransaksi(16, txtFaktur.Text, dtTgl.DateTime, False, True) = True Then
                    ' Code 16 is passed as it stands. The label only informs the user, because the
                    ' edit and delete buttons below are enabled either way.
                    lblLocked.Visible = True
                Else
                    lblLocked.Visible = False
                End If

                ' This must run after txtFaktur is set, because RefreshGrid sums the total by
                ' txtFaktur and not by its key argument.
                RefreshGrid(txtFaktur.Text)

                cmdUbah.Enabled = True
                cmdHapus.Enabled = True

                ' This is given the stored CABANG, not txtToko, although both hold the same value
                ' here.
                GetAttributToko(data.Tables("TGANTIRETUR2A").Rows(0).Item("CABANG").ToString)
            Else
                ClearForm()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Private Sub SetLookUpGD()
        Try
            ' The trailing space lets each appended "AND" clause join onto this base. A null TIPE
            ' counts as '0', so only TIPE '1' warehouses are excluded.
            sSQL = "SELECT KODE AS GD,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
            ' For users other than ADMINISTRATOR in single-branch mode with MLOGIN_GD set to "0",
            ' the list is limited to warehouses assigned in MLOGIN_GD, unless the user has a
            ' GD='SG' row. In multi-branch mode without bAdaToko, it is limited to sToko's branch.
            If sUserName.ToUpper <> "ADMINISTRATOR" Then
                If Not bMultiCabang Then
                    If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                        If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlText(sUserName) & "'") Then
                            sSQL = sSQL & "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlText(sUserName) & "')"
                        End If
                    End If
                Else
                    If bAdaToko = False Then
                        sSQL = sSQL & "AND CABANG='" & SqlText(sToko) & "' "
                    End If
                End If
            End If

            Dim ds As DataSet
            ds = New DataSet
            Dim da = New MySqlDataAdapter(sSQL, CN)
            da.Fill(ds, "GD")
            Dim source As BindingSource
            source = New BindingSource(ds, "GD")
            ' The columns are cleared first because this runs on every txtToko change, and adding
            ' columns again would duplicate them.
            repLookGD.Columns.Clear()
            repLookGD.DataSource = source
            repLookGD.DisplayMember = "GD"
            repLookGD.ValueMember = "GD"
            repLookGD.PopupWidth = 450
            With repLookGD.Columns
                .Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("GD", 100, "Gudang"))
                .Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NAMA", 350, "Nama"))
            End With
            repLookGD.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            ' Typing autocompletes against the code column at index 0.
            repLookGD.AutoSearchColumnIndex = 0
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Sub RefreshGrid(ByVal sKey As String, Optional ByVal sSearch As String = "")
        Try
            ' sSearch is inserted as raw SQL after the WHERE, so it must be empty or start with
            ' "AND".
            daTrading = New MySqlDataAdapter("SELECT * FROM TGANTIRETUR2B WHERE NO_FAKTUR='" & SqlText(sKey) & "' " & sSearch & " ORDER BY RECNUM", CN)
            ' The command builder derives update commands from this single-table SELECT, so edits
            ' in dtTrading can be written back through daTrading.
            cbTrading = New MySqlCommandBuilder(daTrading)
            dtTrading = New DataTable()
            daTrading.Fill(dtTrading)
            grdGrid.DataSource = dtTrading
            ' Focus returns to the row recorded before the reload, such as the row a dialog was
            ' opened from.
            GridView1.FocusedRowHandle = iLastRow
            ' The sum ignores sSearch and covers every stored line. For example, lines of 100, 250
            ' and 50 give 400 even while a search shows only one of them.
            txtTotal.Value = CDbl(GetFieldValue("TGANTIRETUR2B", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'", "IFNULL(SUM(TOTAL),0)", ""))
            ' NETTO is rewritten on every refresh, including each keystroke in the search box.
            ExecuteSQL("UPDATE TGANTIRETUR2A SET NETTO=" & txtTotal.Value & " WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' With bTotalPiutang, only the summed remaining balance is returned, without ordering.
    ''' Otherwise, one row is returned per open document, newest first.
    ''' </summary>
    Private Function QueryPiutang(Optional bTotalPiutang As Boolean = False) As String
        If Not bTotalPiutang Then
            sSQL = "SELECT T3.TIPE,T3.NAMA AS RELASI,T3.BUKTI AS NO_FAKTUR,T3.NETTO,(T3.BAYAR + T3.DISC) AS BAYAR,T3.TGL,T3.JTGL,(T3.NETTO-(T3.BAYAR+T3.DISC)) AS SISA FROM(" & vbCrLf
        Else
            sSQL = "SELECT IFNULL(SUM(T3.NETTO-(T3.BAYAR+T3.DISC)),0) AS SISA FROM(" & vbCrLf
        End If
        ' Opening balances and this form's invoices are reduced by TPENERIMAANB payments and
        ' discounts. Sales returns and refunds are reduced by TNOTAKREDITB entries.
        sSQL = sSQL & "SELECT T2.TIPE,T2.CABANG,T2.NO_FAKTUR AS BUKTI,T2.REF,T2.TGL,T2.JTGL,T2.PELANGGAN AS RELASI,(SELECT NAMA FROM MPELANGGAN WHERE KODE=T2.PELANGGAN) AS NAMA,T2.NETTO,T2.BAYAR,T2.DISC FROM (" & vbCrLf
        'PIUTANG SALDO AWAL
        sSQL = sSQL & "SELECT DISTINCT 'Piutang' AS TIPE,A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.SALDO AS NETTO,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.DISC,0)) AS DISC FROM TPIUTANGDAGANGAWAL A LEFT JOIN TPENERIMAANB B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf
        sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.SALDO" & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf
        ' Text after "--" is a MySQL comment up to the line break, so the WHERE is inert. Each
        ' part must therefore end with vbCrLf.
        sSQL = sSQL & "SELECT DISTINCT 'Piutang' AS TIPE,A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.DISC,0)) AS DISC FROM TGANTIRETUR2A A LEFT JOIN TPENERIMAANB B ON A.NO_FAKTUR=B.NO_FAKTUR -- WHERE A.TERM>0 " & vbCrLf
        sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO " & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf
        'PIUTANG RETUR PENJUALAN
        sSQL = sSQL & "SELECT DISTINCT 'Piutang' AS TIPE,A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,(-1 * A.NETTO) AS NETTO,SUM(IFNULL(B.DK,0)) AS BAYAR,0 AS DISC FROM TRETURJUALA A LEFT JOIN TNOTAKREDITB B ON A.NO_FAKTUR=B.NO_FAKTUR -- WHERE A.TERM>0 " & vbCrLf
        sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO " & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf
        'PIUTANG REFUND PENJUALAN
        sSQL = sSQL & "Select DISTINCT 'Piutang' AS TIPE,A.CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.NO_NOTA AS NO_FAKTUR,A.REF,(-1 * (C.HARGA_LAMA-C.HARGA)) AS NETTO,SUM(IFNULL(B.DK,0)) AS BAYAR,0 AS DISC FROM TREFUNDJUALA A LEFT JOIN TREFUNDJUALB C ON A.NO_NOTA=C.NO_NOTA LEFT JOIN TNOTAKREDITB B ON A.NO_NOTA=B.NO_FAKTUR" & vbCrLf
        sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.NO_NOTA,A.REF,C.HARGA_LAMA,C.HARGA" & vbCrLf
        sSQL = sSQL & ") T2" & vbCrLf
        sSQL = sSQL & ") T3" & vbCrLf
        ' A document drops out once payments plus discount reach its NETTO.
        sSQL = sSQL & "WHERE T3.BAYAR+T3.DISC<T3.NETTO" & vbCrLf
        sSQL = sSQL & "AND T3.RELASI='" & SqlText(txtPelanggan.Text) & "' " & vbCrLf
        If Not bTotalPiutang Then
            sSQL = sSQL & "ORDER BY T3.TGL DESC" & vbCrLf
        End If
        Return sSQL
    End Function

End Class
