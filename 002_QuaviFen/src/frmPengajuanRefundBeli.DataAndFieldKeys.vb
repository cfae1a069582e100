' Backs the purchase refund request form by loading a header from TPENGAJUANREFUNDBELIA into the
' editors, listing its lines from TPENGAJUANREFUNDBELIB in an editable grid, filling the warehouse
' lookup, and validating and saving the header. Pressing Enter moves focus through nota,
' reference, date and supplier. The last header field then validates with DataIsValid, saves with
' SimpanData, reloads the grid with RefreshGrid and puts focus in the grid. Escape in most fields
' calls Batal. Queries are built as text through the shared sSQL, with values passed through
' SqlText, and closing is refused while a line has no positive quantity.
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors.Controls

Partial Public Class frmPengajuanRefundBeli
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Turns Nothing into an empty string, then escapes it with MySqlHelper.EscapeString so it can
    ''' sit inside a single-quoted literal in the concatenated queries below.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        Return MySqlHelper.EscapeString(If(sValue, ""))
    End Function

    ''' <summary>
    ''' Loads the header whose NO_NOTA equals sKey, and clears the form if none is found. Date and
    ''' type columns are assigned without conversion, so a NULL there raises an exception that ends
    ''' in the error box with the form partly filled.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Try
            sSQL = "SELECT * FROM TPENGAJUANREFUNDBELIA WHERE NO_NOTA='" & SqlText(sKey) & "'"
            Dim dsTemp As New DataSet
            dsTemp = GetDataSet("TPENGAJUANREFUNDBELIA", sSQL)

            If dsTemp.Tables("TPENGAJUANREFUNDBELIA").Rows.Count > 0 Then
                txtNota.Text = dsTemp.Tables("TPENGAJUANREFUNDBELIA").Rows(0)("NO_NOTA").ToString
                txtRef.Text = dsTemp.Tables("TPENGAJUANREFUNDBELIA").Rows(0)("REF").ToString
                txtToko.Text = dsTemp.Tables("TPENGAJUANREFUNDBELIA").Rows(0)("CABANG").ToString
                dtTgl.DateTime = dsTemp.Tables("TPENGAJUANREFUNDBELIA").Rows(0)("TGL")
                dTBELI_d.DateTime = dsTemp.Tables("TPENGAJUANREFUNDBELIA").Rows(0)("TGL_BELI_D")
                ' TIPE holds the index of the selected radio option, the same value SimpanData
                ' writes.
                rbTipe.SelectedIndex = dsTemp.Tables("TPENGAJUANREFUNDBELIA").Rows(0)("TIPE")
                dTBELI_s.DateTime = dsTemp.Tables("TPENGAJUANREFUNDBELIA").Rows(0)("TGL_BELI_S")
                txtSupp.Text = dsTemp.Tables("TPENGAJUANREFUNDBELIA").Rows(0)("SUPP").ToString
                txtKet.Text = dsTemp.Tables("TPENGAJUANREFUNDBELIA").Rows(0)("KET").ToString
                lblCetak.Text = dsTemp.Tables("TPENGAJUANREFUNDBELIA").Rows(0)("ICETAK").ToString

                ' The LockTransaksi result only toggles the lblLocked marker here; this method
                ' does not disable editing.
                If LockTransaksi(6, txtNota.Text, dtTgl.DateTime, False, True) Then
                    lblLocked.Visible = True
                Else
                    lblLocked.Visible = False
                End If

                ' Lines are reloaded for the nota just read. Edit and Delete are enabled only on
                ' this found path.
                RefreshGrid(txtNota.Text)

                cmdUbah.Enabled = True
                cmdHapus.Enabled = True
                GetAttributToko(dsTemp.Tables("TPENGAJUANREFUNDBELIA").Rows(0)("CABANG").ToString)
            Else
                ClearForm()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Fills the warehouse lookup used in the grid, excluding warehouses whose TIPE is '1'; a NULL
    ''' TIPE counts as '0'.
    ''' </summary>
    Private Sub SetLookUpGD()
        Try
            Dim sGudang As String
            ' Users whose level equals the system LVL value get a pattern: the system GD8 value,
            ' replaced by their own login GD when that is non-empty. Other users are limited to
            ' exactly their login GD, or see all warehouses when it is empty.
            If iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "LVL").ToString.ToUpper Then
                sGudang = GetFieldValue("MSYSTEM", "", "GD8").ToString
                If GetFieldValue("MLOGIN", "UID='" & SqlText(sUserName) & "'", "GD").ToString <> "" Then
                    sGudang = GetFieldValue("MLOGIN", "UID='" & SqlText(sUserName) & "'", "GD").ToString
                End If
                ' A value that already holds % is used as the LIKE pattern itself. Otherwise it is
                ' wrapped, so G1 becomes %G1% and also matches G10 or XG1.
                If sGudang.Contains("%") Then
                    ' The branch filter is appended only in multi-branch mode and when the branch
                    ' is not 00. It uses txtToko when bAdaToko and sToko otherwise, and the same
                    ' tail is repeated in all four queries.
                    sSQL = "SELECT KODE AS GD,NAMA FROM MGUDANG WHERE KODE LIKE '" & SqlText(sGudang) & "' AND IFNULL(TIPE,'0')<>'1' " & IIf(bMultiToko = False, "", IIf(txtToko.Text = "00", "", "AND CABANG='" & SqlText(IIf(bAdaToko, txtToko.Text, sToko)) & "' "))
                Else
                    sSQL = "SELECT KODE AS GD,NAMA FROM MGUDANG WHERE KODE LIKE '%" & SqlText(sGudang) & "%' AND IFNULL(TIPE,'0')<>'1' " & IIf(bMultiToko = False, "", IIf(txtToko.Text = "00", "", "AND CABANG='" & SqlText(IIf(bAdaToko, txtToko.Text, sToko)) & "' "))
                End If
            Else
                If GetFieldValue("MLOGIN", "UID='" & SqlText(sUserName) & "'", "GD").ToString <> "" Then
                    sSQL = "SELECT KODE AS GD,NAMA FROM MGUDANG WHERE KODE='" & SqlText(GetFieldValue("MLOGIN", "UID='" & SqlText(sUserName) & "'", "GD").ToString) & "' AND IFNULL(TIPE,'0')<>'1' " & IIf(bMultiToko = False, "", IIf(txtToko.Text = "00", "", "AND CABANG='" & SqlText(IIf(bAdaToko, txtToko.Text, sToko)) & "' "))
                Else
                    sSQL = "SELECT KODE AS GD,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' " & IIf(bMultiToko = False, "", IIf(txtToko.Text = "00", "", "AND CABANG='" & SqlText(IIf(bAdaToko, txtToko.Text, sToko)) & "' "))
                End If
            End If
            Dim dsMaster As New DataSet
            Dim daMaster As New MySqlDataAdapter(sSQL, CN)
            ' Fill names the table GD, and the BindingSource below refers to it by that name.
            daMaster.Fill(dsMaster, "GD")
            Dim bsGD As New BindingSource(dsMaster, "GD")

            ' Columns are cleared before being added again, so repeated calls do not duplicate
            ' them. Display and value are both the code, and autocomplete searches column 0, GD.
            repLookGD.Columns.Clear()
            repLookGD.DataSource = bsGD
            repLookGD.DisplayMember = "GD"
            repLookGD.ValueMember = "GD"

            repLookGD.PopupWidth = 450
            With repLookGD.Columns
                .Add(New LookUpColumnInfo("GD", 100, "Gudang"))
                .Add(New LookUpColumnInfo("NAMA", 350, "Nama"))
            End With
            repLookGD.SearchMode = SearchMode.AutoComplete
            repLookGD.AutoSearchColumnIndex = 0
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the lines of sKey into dtTrading and binds them to the grid. sSearch is inserted raw
    ''' between the NO_NOTA filter and ORDER BY, so it must begin with AND, for example AND
    ''' KODE='X'.
    ''' </summary>
    Sub RefreshGrid(ByVal sKey As String, Optional ByVal sSearch As String = "")
        Try
            daTrading = New MySqlDataAdapter("SELECT * FROM TPENGAJUANREFUNDBELIB WHERE NO_NOTA='" & SqlText(sKey) & "' " & sSearch & " ORDER BY RECNUM", CN)
            ' The command builder lets daTrading derive insert, update and delete commands from
            ' this SELECT, so edits to dtTrading can be written back through the adapter. Both are
            ' replaced on every refresh.
            cbTrading = New MySqlCommandBuilder(daTrading)
            dtTrading = New DataTable
            daTrading.Fill(dtTrading)
            grdGrid.DataSource = dtTrading
            ' After rebinding, focus returns to the row index kept in iLastRow.
            GridView1.FocusedRowHandle = iLastRow
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Checks the header before a save. At the first failure it shows a message, focuses the field
    ''' and returns False. If an exception is caught, its message is shown and the function ends
    ''' with the default False.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            If txtSupp.Text = "" Then
                MsgBox("Supplier tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtSupp.Focus()
                Return False
            ElseIf bValidFieldValue("MSUPPLIER", "KODE='" & SqlText(txtSupp.Text) & "'") = False Then
                MsgBox("Salah pengisian di kolom Supplier.", MsgBoxStyle.Information, "Pesan")

                txtSupp.Focus()
                Return False
            End If

            ' The branch is checked only when bAdaToko. The head-office code sTokoPusat is
            ' accepted without a lookup in MCABANG.
            If bAdaToko Then
                If txtToko.Text = "" Then
                    MsgBox("Cabang tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                    txtToko.Focus()
                    Return False
                ElseIf txtToko.Text <> sTokoPusat Then
                    If bValidFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'") = False Then
                        MsgBox("Salah pengisian di kolom toko.", MsgBoxStyle.Information, "Pesan")
                        txtToko.Focus()
                        Return False
                    End If
                End If
            End If

            If dtTgl.DateTime > Now Then
                MsgBox("Invalid Periode. Tanggal tidak bisa lebih besar dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                dtTgl.Focus()
                Return False
            End If

            ' MUNDUR_TGL limits how far back the date may go, counted by DateDiff in calendar
            ' days. New notes are measured against today, and edits against the stored TGL_INPUT.
            ' A setting of 1 becomes 0, so only today passes. A setting of 3 becomes 2, so a date
            ' three days back fails. A setting of 0 or less means no limit.
            Dim m As Integer = GetFieldValue("MSYSTEM", "", "MUNDUR_TGL")
            If m = 1 Then
                m = m - 1
                If bEdit = False Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Now) > m Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                Else
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, CDate(GetFieldValue("TPENGAJUANREFUNDBELIA", "NO_NOTA='" & SqlText(txtNota.Text) & "'", "TGL_INPUT"))) > m Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                End If
            End If

            ' The block above lowers 1 to 0, so this block never runs for a setting of 1; the two
            ' blocks rely on this order.
            If m > 1 Then
                m = m - 1
                If bEdit = False Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Now) > m Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & m & "hari (H-" & m & "), dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                Else
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, CDate(GetFieldValue("TPENGAJUANREFUNDBELIA", "NO_NOTA='" & SqlText(txtNota.Text) & "'", "TGL_INPUT"))) > m Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & m & "hari (H-" & m & "), dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                End If
            End If

            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Function

    ''' <summary>
    ''' Writes the refund request header to TPENGAJUANREFUNDBELIA: the first save inserts it with
    ''' its creator and input date, later saves update it. The lines are kept by the grid.
    ''' </summary>
    Private Sub SimpanData()
        Try
            ' Arguments fill @p0 to @p9 in order, and the update part reuses @p1 to @p8. TIPE is
            ' sent as the radio index text. The branch is txtToko only when bAdaToko, otherwise
            ' sToko.
            ExecuteSQLParam("INSERT INTO TPENGAJUANREFUNDBELIA(NO_NOTA,REF,CABANG,TGL,TIPE,TGL_BELI_D,TGL_BELI_S,SUPP,KET,USER_NAME,TGL_INPUT) VALUES (@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,NOW()) " &
                "ON DUPLICATE KEY UPDATE REF=@p1,CABANG=@p2,TGL=@p3,TIPE=@p4,TGL_BELI_D=@p5,TGL_BELI_S=@p6,SUPP=@p7,KET=@p8", txtNota.Text, txtRef.Text, IIf(bAdaToko, txtToko.Text, sToko), dtTgl.DateTime, rbTipe.SelectedIndex.ToString, dTBELI_d.DateTime, dTBELI_s.DateTime, txtSupp.Text, txtKet.Text, sUserName)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Private Sub Batal()
        ' Confirmation is asked only while Save is enabled, meaning there are unsaved changes. The
        ' lines below that stop the timer run even when the answer is No.
        If cmdSimpan.Enabled Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah perubahan data ingin dibatalkan?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                UNLOCKED(eJTrans.PengajuanRefundBeli, txtNota.Text)
                LockedControl(False)
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
                cmdPrev.Enabled = True
                cmdNext.Enabled = True
            End If
        Else
            UNLOCKED(eJTrans.PengajuanRefundBeli, txtNota.Text)
            LockedControl(False)
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
            cmdPrev.Enabled = True
            cmdNext.Enabled = True
        End If
        Timer1.Enabled = False
        AutoRefresh.Visible = False
    End Sub

    ''' <summary>
    ''' Enter only moves on to the reference field; this field has no Escape handling.
    ''' </summary>
    Private Sub txtFaktur_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNota.KeyDown

        If e.KeyCode = Keys.Enter Then
            txtRef.Focus()
        End If
    End Sub

    Private Sub txtRef_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRef.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' sValues(1) is the second prompt column, KODE, because the query lists NAMA, KODE,
            ' AL1.
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter on an empty branch opens the prompt. Otherwise the header is validated and
            ' saved, the grid is reloaded, and focus goes to the third visible grid column to
            ' start line entry.
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                If DataIsValid() = False Then Exit Sub
                SimpanData()
                RefreshGrid(txtNota.Text)
                GridView1.RefreshData()
                grdGrid.Focus()
                GridView1.FocusedColumn = GridView1.VisibleColumns(2)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub dtTgl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSupp.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        ElseIf e.KeyCode = Keys.Down Then
            ' Up and Down are marked handled, so the date editor does not act on them.
            e.Handled = True
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub

    Private Sub rbTipe_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbTipe.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Like the date field, Enter here jumps to the supplier.
            txtSupp.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtSupp_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtSupp.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter opens the supplier prompt when the code is empty or not in MSUPPLIER. Because
            ' Or evaluates both sides, the lookup also runs on empty text. A valid code moves to
            ' the branch field when bAdaToko, and saves at once otherwise.
            If txtSupp.Text = "" Or bValidFieldValue("MSUPPLIER", "KODE='" & SqlText(txtSupp.Text) & "'") = False Then
                If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.SUPPLIER, eJTrans.Master, "", "") Then
                    txtSupp.Text = sValues(1)
                End If
            Else
                If bAdaToko Then
                    txtToko.Focus()
                Else
                    If DataIsValid() = False Then Exit Sub
                    SimpanData()
                    RefreshGrid(txtNota.Text)
                    GridView1.RefreshData()
                    grdGrid.Focus()
                    GridView1.FocusedColumn = GridView1.VisibleColumns(2)
                End If
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.SUPPLIER, eJTrans.Master, "", "") Then
                txtSupp.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub dTBELI_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dTBELI_d.KeyDown
        ' This ends the same way as the supplier field: the branch comes next when bAdaToko,
        ' otherwise the header is validated and saved and focus moves into the grid.
        If e.KeyCode = Keys.Enter Then
            If bAdaToko Then
                txtToko.Focus()
            Else
                If DataIsValid() = False Then Exit Sub
                SimpanData()
                RefreshGrid(txtNota.Text)
                GridView1.RefreshData()
                grdGrid.Focus()
                GridView1.FocusedColumn = GridView1.VisibleColumns(2)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtKet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKet.KeyDown
        ' The Ctrl and Enter branches do nothing, so only a plain Escape cancels. Ctrl+Escape
        ' falls into the first branch and is ignored.
        If e.Control Then

        ElseIf e.KeyCode = Keys.Enter Then

        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub frmPengajuanRefundBeli_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Each activation puts focus back on the Add button.
        cmdTambah.Focus()
    End Sub

    Private Sub frmPengajuanRefundBeli_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is refused while any line of the current nota has QTY of zero or less. The
        ' message names the first such item, looked up in MBARANG by KLP and KODE, and bFormValid
        ' is set True. Otherwise bFormValid is cleared and the nota is unlocked. With no nota,
        ' nothing is checked.
        If txtNota.Text <> "" Then
            sSQL = "SELECT * FROM TPENGAJUANREFUNDBELIB WHERE NO_NOTA='" & SqlText(txtNota.Text) & "' AND QTY<=0"
            Dim dsTemp As New DataSet
            dsTemp = GetDataSet("TPENGAJUANREFUNDBELIB", sSQL)
            If dsTemp.Tables("TPENGAJUANREFUNDBELIB").Rows.Count > 0 Then
                MsgBox("Tidak bisa simpan, karena barang '" & GetFieldValue("MBARANG", "KLP='" & SqlText(dsTemp.Tables("TPENGAJUANREFUNDBELIB").Rows(0)("KLP").ToString) & "' AND KODE='" & SqlText(dsTemp.Tables("TPENGAJUANREFUNDBELIB").Rows(0)("KODE").ToString) & "'", "NAMA").ToString & "' tidak ada Qty.", MsgBoxStyle.Information, "Pesan")
                bFormValid = True
                e.Cancel = True
                Exit Sub
            End If
            bFormValid = False
            UNLOCKED(eJTrans.PengajuanRefundBeli, txtNota.Text)
        End If
    End Sub

End Class
