' Manages the trade-in form's data: which controls can be edited, clearing and loading an invoice,
' the warehouse lookups, saving the header, the totals, and the two item grids. Header data comes
' from TTUKARTAMBAHA. Item lines come from TTUKARTAMBAHB, split by TIPE_BARANG: 'M' lines go to
' grdGrid/GridView1 and 'K' lines go to GridControl1. RefreshData fills the header first and then
' calls RefreshGrid with the loaded invoice number. HitungTotal writes the totals into the header
' fields, and SimpanData later saves them, so totals should be recalculated before a save. The
' shared adapters daTrading and daTrading2 carry command builders that generate write-back
' commands for grid edits.
Imports MySql.Data.MySqlClient
Imports BELREVEX
Partial Public Class frmTukarTambah
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' True makes the header inputs, the lookup buttons, every column of both grids and a bottom
    ''' new-item row editable; False locks them all. Some fields stay read-only in both states: the
    ''' invoice number, the looked-up names and netto. The receive and pay fields are always locked
    ''' here, so callers must reopen one side afterwards, as cmdUbah_Click and HitungTotal do.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        txtFaktur.Properties.ReadOnly = True
        txtRef.Properties.ReadOnly = Not bLocked
        txtToko.Properties.ReadOnly = Not bLocked
        ' cmdUbah_Click disables this again after calling LockedControl, so the shop of an
        ' existing invoice stays fixed.
        txtToko.Enabled = bLocked
        txtNamaToko.Properties.ReadOnly = True
        dtTgl.Enabled = bLocked
        txtSupp.Properties.ReadOnly = Not bLocked
        txtSupp.Properties.Buttons(0).Visible = bLocked
        txtNamaSupp.Properties.ReadOnly = True
        txtKet.Properties.ReadOnly = Not bLocked
        txtNetto.Properties.ReadOnly = True
        txtPelanggan.Properties.ReadOnly = Not bLocked
        txtPelanggan.Properties.Buttons(0).Visible = bLocked
        txtNamaPelanggan.Properties.ReadOnly = True
        txtSalesman.Properties.ReadOnly = Not bLocked
        txtSalesman.Properties.Buttons(0).Visible = bLocked
        txtNamaSalesman.Properties.ReadOnly = True
        For iLoop = 0 To GridView1.Columns.Count - 1
            GridView1.Columns(iLoop).OptionsColumn.AllowEdit = bLocked
        Next
        For iLoop = 0 To GridView2.Columns.Count - 1
            GridView2.Columns(iLoop).OptionsColumn.AllowEdit = bLocked
        Next
        ' The new-item row is shown only while editable; DeleteGrid and the F11 handler check
        ' IsNewItemRow to skip it.
        If bLocked = False Then
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None
            GridView2.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None
        Else
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
            GridView2.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        End If
        ' Hidden on every call; RefreshData shows it again when the loaded invoice falls in a
        ' closed transaction period.
        lblLocked.Visible = False
        lblCetak.Properties.ReadOnly = True
        txtSearch.Properties.ReadOnly = Not bLocked
        PictureEdit1.Properties.ReadOnly = Not bLocked
        PictureEdit2.Properties.ReadOnly = Not bLocked
        ' Both payment sides are locked here; which one opens depends on the sign of netto,
        ' decided elsewhere.
        txtTerima.Properties.ReadOnly = True
        txtTerima.Properties.Buttons(0).Visible = False
        txtNilaiTerima.Properties.ReadOnly = True
        txtBayar.Properties.ReadOnly = True
        txtBayar.Properties.Buttons(0).Visible = False
        txtNilaiBayar.Properties.ReadOnly = True
    End Sub

    Private Sub LockedHeader(ByVal bLocked As Boolean)

    End Sub

    ''' <summary>
    ''' Resets every header input and total to empty or zero and rebinds both grids with an empty
    ''' key rather than clearing their tables directly.
    ''' </summary>
    Private Sub ClearForm()
        txtFaktur.Text = ""
        txtRef.Text = ""
        txtNamaToko.Text = ""
        txtToko.Text = ""
        dtTgl.Text = ""
        txtSupp.Text = ""
        txtNamaSupp.Text = ""
        txtPelanggan.Text = ""
        txtNamaPelanggan.Text = ""
        txtSalesman.Text = ""
        txtNamaSalesman.Text = ""
        txtKet.Text = ""
        txtNetto.Value = 0
        txtTotalMasuk.Value = 0
        txtTotalKeluar.Value = 0
        txtTerima.Text = ""
        txtNilaiTerima.Value = 0
        txtBayar.Text = ""
        txtNilaiBayar.Value = 0
        lblCetak.Text = ""
        RefreshGrid("")
    End Sub

    ''' <summary>
    ''' Loads one invoice header by number, with a null key treated as an empty string. If the
    ''' header is found, it fills the fields, shows the locked label when LockTransaksi reports the
    ''' period closed, and reloads both grids. It then enables edit and delete and loads the shop
    ''' attributes used for printing. If the header is not found, the form is cleared. Any error is
    ''' shown in a critical message box, and fields set before the error keep their values.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Try
            sSQL = "SELECT * FROM TTUKARTAMBAHA WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(If(sKey, "")) & "'"
            Dim rs As New DataSet
            rs = GetDataSet("TTUKARTAMBAHA", sSQL)
            If rs.Tables("TTUKARTAMBAHA").Rows.Count > 0 Then
                txtFaktur.Text = rs.Tables("TTUKARTAMBAHA").Rows(0).Item("NO_FAKTUR").ToString
                txtRef.Text = rs.Tables("TTUKARTAMBAHA").Rows(0).Item("REF").ToString
                txtToko.Text = rs.Tables("TTUKARTAMBAHA").Rows(0).Item("CABANG").ToString
                ' A null TGL, or a null in the columns read with CDbl below, raises a cast error
                ' that the Catch reports.
                dtTgl.DateTime = rs.Tables("TTUKARTAMBAHA").Rows(0).Item("TGL")
                txtSupp.Text = rs.Tables("TTUKARTAMBAHA").Rows(0).Item("SUPP").ToString
                txtPelanggan.Text = rs.Tables("TTUKARTAMBAHA").Rows(0).Item("PELANGGAN").ToString
                txtSalesman.Text = rs.Tables("TTUKARTAMBAHA").Rows(0).Item("SALESMAN").ToString
                txtTotalMasuk.Value = CDbl(rs.Tables("TTUKARTAMBAHA").Rows(0).Item("TOTAL_MASUK"))
                txtTotalKeluar.Value = CDbl(rs.Tables("TTUKARTAMBAHA").Rows(0).Item("TOTAL_KELUAR"))
                txtNetto.Value = CDbl(rs.Tables("TTUKARTAMBAHA").Rows(0).Item("NETTO"))
                txtTerima.Text = rs.Tables("TTUKARTAMBAHA").Rows(0).Item("TERIMA").ToString
                txtNilaiTerima.Value = CDbl(rs.Tables("TTUKARTAMBAHA").Rows(0).Item("NILAI_TERIMA"))
                txtBayar.Text = rs.Tables("TTUKARTAMBAHA").Rows(0).Item("BAYAR").ToString
                txtNilaiBayar.Value = CDbl(rs.Tables("TTUKARTAMBAHA").Rows(0).Item("NILAI_BAYAR"))
                txtKet.Text = rs.Tables("TTUKARTAMBAHA").Rows(0).Item("KET").ToString
                lblCetak.Text = rs.Tables("TTUKARTAMBAHA").Rows(0).Item("ICETAK").ToString
                ' Here the result only toggles the label; editing and deleting run their own
                ' LockTransaksi check with different flags.
                If LockTransaksi(1, txtFaktur.Text, dtTgl.DateTime, False, True) = True Then
                    lblLocked.Visible = True
                Else
                    lblLocked.Visible = False
                End If
                ' The grids load after txtFaktur is set so both use the loaded invoice number.
                RefreshGrid(txtFaktur.Text)
                cmdUbah.Enabled = True
                cmdHapus.Enabled = True
                GetAttributToko(rs.Tables("TTUKARTAMBAHA").Rows(0).Item("CABANG").ToString)
            Else
                ClearForm()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Builds one warehouse query and binds it to both grid lookups. Warehouses with TIPE '1' are
    ''' always excluded. A user whose level equals MSYSTEM.LVL gets a LIKE pattern taken from
    ''' MSYSTEM.GD8, or from their own MLOGIN.GD when that is not empty. Other users get an exact
    ''' match on their MLOGIN.GD, or every warehouse when it is empty. With multiple shops a CABANG
    ''' filter is added unless txtToko is "00"; the shop is txtToko when bAdaToko is set and sToko
    ''' otherwise.
    ''' </summary>
    Private Sub SetLookUpGD()
        Try
            If iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "LVL", "").ToString.ToUpper Then
                Dim sGD As String
                sGD = GetFieldValue("MSYSTEM", "", "GD8", "").ToString
                If GetFieldValue("MLOGIN", "UID='" & MySqlHelper.EscapeString(If(sUserName, "")) & "'", "GD", "").ToString <> "" Then
                    sGD = GetFieldValue("MLOGIN", "UID='" & MySqlHelper.EscapeString(If(sUserName, "")) & "'", "GD", "").ToString
                End If
                ' A value that already contains % is used as the pattern as it stands; otherwise
                ' it is wrapped in %...%, so a code of 01 also matches 101 and 010.
                If sGD.Contains("%") = True Then
                    sSQL = "SELECT KODE AS GD,NAMA FROM MGUDANG WHERE KODE LIKE '" & MySqlHelper.EscapeString(sGD) & "' AND IFNULL(TIPE,'0')<>'1' " & IIf(bMultiToko = False, "", IIf(txtToko.Text = "00", "", "AND CABANG='" & MySqlHelper.EscapeString(If(CStr(IIf(bAdaToko, txtToko.Text, sToko)), "")) & "' "))
                Else
                    sSQL = "SELECT KODE AS GD,NAMA FROM MGUDANG WHERE KODE LIKE '%" & MySqlHelper.EscapeString(sGD) & "%' AND IFNULL(TIPE,'0')<>'1' " & IIf(bMultiToko = False, "", IIf(txtToko.Text = "00", "", "AND CABANG='" & MySqlHelper.EscapeString(If(CStr(IIf(bAdaToko, txtToko.Text, sToko)), "")) & "' "))
                End If

            Else
                If GetFieldValue("MLOGIN", "UID='" & MySqlHelper.EscapeString(If(sUserName, "")) & "'", "GD", "").ToString <> "" Then
                    sSQL = "SELECT KODE AS GD,NAMA FROM MGUDANG WHERE KODE='" & MySqlHelper.EscapeString(GetFieldValue("MLOGIN", "UID='" & MySqlHelper.EscapeString(If(sUserName, "")) & "'", "GD", "").ToString) & "' AND IFNULL(TIPE,'0')<>'1' " & IIf(bMultiToko = False, "", IIf(txtToko.Text = "00", "", "AND CABANG='" & MySqlHelper.EscapeString(If(CStr(IIf(bAdaToko, txtToko.Text, sToko)), "")) & "' "))
                Else
                    sSQL = "SELECT KODE AS GD,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' " & IIf(bMultiToko = False, "", IIf(txtToko.Text = "00", "", "AND CABANG='" & MySqlHelper.EscapeString(If(CStr(IIf(bAdaToko, txtToko.Text, sToko)), "")) & "' "))
                End If
            End If

            'Data Grid
            Dim rsDA As New DataSet
            ' The same query is filled twice so each lookup gets its own DataSet and
            ' BindingSource.
            Dim daDA As New MySqlDataAdapter(sSQL, CN)
            daDA.Fill(rsDA, "GD")
            Dim bsDA = New BindingSource(rsDA, "GD")
            ' Columns are cleared first so a repeated call does not add duplicate Gudang and Nama
            ' columns.
            repLookGD.Columns.Clear()
            repLookGD.DataSource = bsDA
            repLookGD.DisplayMember = "GD"
            repLookGD.ValueMember = "GD"
            repLookGD.PopupWidth = 450
            With repLookGD.Columns
                .Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("GD", 100, "Gudang"))
                .Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NAMA", 350, "Nama"))
            End With
            ' Typing autocompletes against column 0, the warehouse code, which is also the stored
            ' value.
            repLookGD.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            repLookGD.AutoSearchColumnIndex = 0

            Dim rsDA2 As New DataSet
            Dim daDA2 As New MySqlDataAdapter(sSQL, CN)
            daDA2.Fill(rsDA2, "GD")
            Dim bsDA2 = New BindingSource(rsDA2, "GD")
            repLookGD2.Columns.Clear()
            repLookGD2.DataSource = bsDA2
            repLookGD2.DisplayMember = "GD"
            repLookGD2.ValueMember = "GD"
            repLookGD2.PopupWidth = 450
            With repLookGD2.Columns
                .Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("GD", 100, "Gudang"))
                .Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NAMA", 350, "Nama"))
            End With
            repLookGD2.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            repLookGD2.AutoSearchColumnIndex = 0
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the header to TTUKARTAMBAHA with the totals HitungTotal shows: the first save of a
    ''' new trade-in inserts it (print count 0 and the creating user), every later save updates it.
    ''' </summary>
    Private Sub SimpanData()
        ' The array positions map to @p0 to @p16. The UPDATE uses @p0 to @p14, while the INSERT
        ' also uses @p15 and @p16, the user and the time, and fixes ICETAK at 0. Updates therefore
        ' leave the creating user, the input time and the print count unchanged. CABANG follows
        ' the same shop rule as the warehouse lookup.
        Dim oNilai() As Object = {txtRef.Text, IIf(bAdaToko, txtToko.Text, sToko), dtTgl.DateTime, txtSupp.Text, txtPelanggan.Text, txtSalesman.Text,
                                  txtTotalMasuk.Value, txtTotalKeluar.Value, txtNetto.Value, txtTerima.Text, txtNilaiTerima.Value, txtBayar.Text,
                                  txtNilaiBayar.Value, txtKet.Text, txtFaktur.Text, sUserName, Now}
        ' The INSERT runs only when ExecuteSQLParam returns 0 for this UPDATE, which is how a new
        ' invoice number gets its first row.
        If ExecuteSQLParam("UPDATE TTUKARTAMBAHA SET REF=@p0,CABANG=@p1,TGL=@p2,SUPP=@p3,PELANGGAN=@p4,SALESMAN=@p5,TOTAL_MASUK=@p6,TOTAL_KELUAR=@p7," &
                           "NETTO=@p8,TERIMA=@p9,NILAI_TERIMA=@p10,BAYAR=@p11,NILAI_BAYAR=@p12,KET=@p13 WHERE NO_FAKTUR=@p14", oNilai) = 0 Then
            ExecuteSQLParam("INSERT INTO TTUKARTAMBAHA(REF,CABANG,TGL,SUPP,PELANGGAN,SALESMAN,TOTAL_MASUK,TOTAL_KELUAR,NETTO,TERIMA,NILAI_TERIMA,BAYAR,NILAI_BAYAR," &
                            "KET,NO_FAKTUR,USER_NAME,TGL_INPUT,ICETAK) VALUES(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11,@p12,@p13,@p14,@p15,@p16,0)", oNilai)
        End If
    End Sub

    ''' <summary>
    ''' Totals are summed from saved TTUKARTAMBAHB rows, not from the grid, so a line counts only
    ''' once it is stored. Netto is incoming ('M') minus outgoing ('K'). For example, M lines of
    ''' 500000 and K lines of 750000 give netto -250000. That opens the receive fields and clears
    ''' the pay fields. A netto of exactly 0 also takes the receive side.
    ''' </summary>
    Public Sub HitungTotal()
        Dim rs As New DataSet
        rs = GetDataSet("TTUKARTAMBAHB", "SELECT IFNULL(SUM(TOTAL),0) AS TOTAL FROM TTUKARTAMBAHB WHERE TIPE_BARANG='M' AND NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'")
        Dim dblTotalMasuk As Double = rs.Tables("TTUKARTAMBAHB").Rows(0).Item("TOTAL")

        Dim rs2 As New DataSet
        rs2 = GetDataSet("TTUKARTAMBAHB", "SELECT IFNULL(SUM(TOTAL),0) AS TOTAL FROM TTUKARTAMBAHB WHERE TIPE_BARANG='K' AND NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'")
        Dim dblTotalKeluar As Double = rs2.Tables("TTUKARTAMBAHB").Rows(0).Item("TOTAL")
        txtTotalMasuk.Value = dblTotalMasuk
        txtTotalKeluar.Value = dblTotalKeluar
        txtNetto.Value = dblTotalMasuk - dblTotalKeluar
        ' Switching sides blanks the closed side's values, so SimpanData never saves both a
        ' receive and a pay amount from this path.
        If txtNetto.Value <= 0 Then
            txtTerima.Properties.ReadOnly = False
            txtTerima.Properties.Buttons(0).Visible = True
            txtNilaiTerima.Properties.ReadOnly = False

            txtBayar.Properties.ReadOnly = True
            txtBayar.Properties.Buttons(0).Visible = False
            txtNilaiBayar.Properties.ReadOnly = True
            txtBayar.Text = ""
            txtNilaiBayar.Value = 0
        Else

            txtTerima.Properties.ReadOnly = True
            txtTerima.Properties.Buttons(0).Visible = False
            txtNilaiTerima.Properties.ReadOnly = True

            txtBayar.Properties.ReadOnly = False
            txtBayar.Properties.Buttons(0).Visible = True
            txtNilaiBayar.Properties.ReadOnly = False
            txtTerima.Text = ""
            txtNilaiTerima.Value = 0
        End If
    End Sub

    ''' <summary>
    ''' Reloads both grids for one invoice: 'M' lines into grdGrid and 'K' lines into GridControl1,
    ''' each with a fresh adapter, command builder and DataTable. sSearch is appended verbatim after
    ''' the NO_FAKTUR condition, so any text passed must itself start with a clause such as AND. The
    ''' command builders derive insert, update and delete commands from these single-table SELECTs.
    ''' </summary>
    Public Sub RefreshGrid(ByVal sKey As String, Optional sSearch As String = "")
        Try

            daTrading = New MySqlDataAdapter("SELECT * FROM TTUKARTAMBAHB WHERE TIPE_BARANG='M' AND NO_FAKTUR='" & MySqlHelper.EscapeString(If(sKey, "")) & "' " & sSearch, CN)
            cbTrading = New MySqlCommandBuilder(daTrading)
            dtTrading = New DataTable
            daTrading.Fill(dtTrading)
            grdGrid.DataSource = dtTrading
            ' The focused row is restored from iLastRow after rebinding; the second grid's focus
            ' is not restored.
            GridView1.FocusedRowHandle = iLastRow

            daTrading2 = New MySqlDataAdapter("SELECT * FROM TTUKARTAMBAHB WHERE TIPE_BARANG='K' AND NO_FAKTUR='" & MySqlHelper.EscapeString(If(sKey, "")) & "' " & sSearch, CN)
            cbTrading2 = New MySqlCommandBuilder(daTrading2)
            dtTrading2 = New DataTable
            daTrading2.Fill(dtTrading2)
            GridControl1.DataSource = dtTrading2
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
