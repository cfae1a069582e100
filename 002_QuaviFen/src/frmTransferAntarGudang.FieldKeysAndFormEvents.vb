' Keyboard and form-event handlers for the warehouse-to-warehouse transfer form. Enter moves
' through the fields date, source warehouse, target warehouse, branch and receiving user: an empty
' or unknown code opens a lookup prompt, and the last reachable field runs DataIsValid, SimpanData
' and RefreshGrid, then puts focus on the grid. The handlers share form-level state: sSQL is
' rebuilt before each prompt, sValues holds the prompt's pick, and bEdit, bAdaToko, bMultiCabang
' and panelUser.Visible choose which field comes next. Form-level keys map function keys onto the
' toolbar buttons, and Load shows or hides columns and panels from MSYSTEM settings. Closing is
' refused while the current nota has a detail row with QTY at or below zero; otherwise the nota is
' passed to UNLOCKED.
Imports System.Data
Imports System.Data.SqlClient
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors

Partial Public Class frmTransferAntarGudang
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Escapes a value for a quoted SQL literal by doubling backslashes and then single quotes, so
    ''' O'Ri\x becomes O''Ri\\x. Each query in this file that splices in user or row text goes
    ''' through it.
    ''' </summary>
    Private Shared Function EscapeSql(ByVal value As String) As String
        Return Replace(Replace(value, "\", "\\"), "'", "''")
    End Function

    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' F1 always opens the branch prompt. sValues(1) lines up with KODE, the second column
            ' of the SELECT, so reordering those columns changes what lands in the field.
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                ' A filled branch code is the last header field when bAdaToko is set. Validation
                ' and save run, then focus goes to the second visible grid column so item entry
                ' can start.
                If DataIsValid() = False Then Exit Sub
                SimpanData()
                RefreshGrid(txtNota.Text, "")
                GridView1.RefreshData()
                grdGrid.Focus()
                GridView1.FocusedColumn = GridView1.VisibleColumns(1)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub dtTgl_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' While editing an existing nota, Enter on the date saves straight away. On a new nota
            ' it moves on to the source warehouse.
            If bEdit = True Then
                If DataIsValid() = False Then Exit Sub
                SimpanData()
                RefreshGrid(txtNota.Text, "")
                GridView1.RefreshData()
                grdGrid.Focus()
                GridView1.FocusedColumn = GridView1.VisibleColumns(1)
            Else
                txtDrGD.Focus()
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        ElseIf e.KeyCode = Keys.Down Then
            ' Marking the arrow keys handled stops the date editor from acting on them.
            e.Handled = True
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtDrGD_KeyDown(sender As Object, e As KeyEventArgs) Handles txtDrGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Or evaluates both sides, so the existence query runs even for empty text. Either
            ' way, an empty or unknown code opens the prompt, and only a known code lets focus
            ' move on.
            If txtDrGD.Text = "" Or bValidFieldValue("MGUDANG", "KODE='" & EscapeSql(txtDrGD.Text) & "'") = False Then
                ' Warehouses with TIPE '1' are always excluded. The user filter below applies only
                ' to users other than ADMINISTRATOR.
                sSQL = "SELECT NAMA,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    If bMultiCabang = False Then
                        ' In single-branch mode with MLOGIN_GD set to "0", a user without a
                        ' GD='SG' row in MLOGIN_GD sees only the warehouses listed for them there.
                        If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                            If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & EscapeSql(sUserName) & "'") = False Then
                                sSQL = sSQL & "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & EscapeSql(sUserName) & "')"
                            End If
                        End If
                    Else
                        ' In multi-branch mode without the branch field, the list is limited to
                        ' the current sToko branch.
                        If bAdaToko = False Then
                            sSQL = sSQL & "AND CABANG='" & EscapeSql(sToko) & "' "
                        End If
                    End If
                End If
                If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", New String() {"Nama", "Kode"}, True, New String() {"KODE"}, {200, 100}, {True, True}, enumMaster.GUDANG, eJTrans.Master, "", "") = True Then
                    txtDrGD.Text = sValues(1)
                End If
            Else
                txtKeGD.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 builds the same filtered list as the Enter path above, but opens the prompt
            ' whatever the field holds.
            sSQL = "SELECT NAMA,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
            If sUserName.ToUpper <> "ADMINISTRATOR" Then
                If bMultiCabang = False Then
                    If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                        If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & EscapeSql(sUserName) & "'") = False Then
                            sSQL = sSQL & "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & EscapeSql(sUserName) & "')"
                        End If
                    End If
                Else
                    If bAdaToko = False Then
                        sSQL = sSQL & "AND CABANG='" & EscapeSql(sToko) & "' "
                    End If
                End If
            End If
            If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", New String() {"Nama", "Kode"}, True, New String() {"KODE"}, {200, 100}, {True, True}, enumMaster.GUDANG, eJTrans.Master, "", "") = True Then
                txtDrGD.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtKeGD_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKeGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtKeGD.Text = "" Or bValidFieldValue("MGUDANG", "KODE='" & EscapeSql(txtKeGD.Text) & "'") = False Then
                sSQL = "SELECT NAMA,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    If bMultiCabang = False Then
                        If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                            ' The target warehouse applies the per-user filter only when
                            ' TAMPIL_KE_GD is also "1". Otherwise every warehouse not of TIPE '1'
                            ' is offered as a destination.
                            If GetFieldValue("MSYSTEM", "", "TAMPIL_KE_GD", "").ToString = "1" Then
                                If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & EscapeSql(sUserName) & "'") = False Then
                                    sSQL = sSQL & "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & EscapeSql(sUserName) & "')"
                                End If
                            End If
                        End If
                    Else
                        If bAdaToko = False Then
                            sSQL = sSQL & "AND CABANG='" & EscapeSql(sToko) & "' "
                        End If
                    End If
                End If
                If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", New String() {"Nama", "Kode"}, True, New String() {"KODE"}, {200, 100}, {True, True}, enumMaster.GUDANG, eJTrans.Master, "", "") = True Then
                    txtKeGD.Text = sValues(1)
                End If
            Else
                ' After a valid target, focus goes to the branch field if it is shown, else to the
                ' receiving user when the handover panel is visible. Only when neither is shown
                ' does Enter save here.
                If bAdaToko Then

                    txtToko.Focus()
                Else
                    If panelUser.Visible = True Then

                        txtUserTuju.Focus()
                    Else
                        If DataIsValid() = False Then Exit Sub
                        SimpanData()
                        GridView1.RefreshData()
                        RefreshGrid(txtNota.Text, "")
                        grdGrid.Focus()
                        GridView1.FocusedColumn = GridView1.VisibleColumns(1)
                    End If
                End If
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT NAMA,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
            If sUserName.ToUpper <> "ADMINISTRATOR" Then
                If bMultiCabang = False Then
                    If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                        If GetFieldValue("MSYSTEM", "", "TAMPIL_KE_GD", "").ToString = "1" Then
                            If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & EscapeSql(sUserName) & "'") = False Then
                                sSQL = sSQL & "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & EscapeSql(sUserName) & "')"
                            End If
                        End If
                    End If
                Else
                    If bAdaToko = False Then
                        sSQL = sSQL & "AND CABANG='" & EscapeSql(sToko) & "' "
                    End If
                End If
            End If
            If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", New String() {"Nama", "Kode"}, True, New String() {"KODE"}, {200, 100}, {True, True}, enumMaster.GUDANG, eJTrans.Master, "", "") = True Then
                txtKeGD.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtKet_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKet.KeyDown
        ' With Control held, keys here are ignored, so Ctrl+Escape does not cancel.
        If Not e.Control Then
            If e.KeyCode = Keys.Enter Then


            ElseIf e.KeyCode = Keys.Escape Then
                Batal()
            End If
        End If
    End Sub

    Private Sub frmTransferAntarGudang_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Runs on each activation, so returning to the form always puts focus back on the Add
        ' button.
        cmdTambah.Focus()
    End Sub

    Private Sub frmTransferAntarGudang_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Not txtNota.Text = "" Then
            ' Any detail row of the open nota with QTY zero or negative blocks closing. For a nota
            ' with rows of qty 2 and 0, the close is cancelled and the message names the 0-qty
            ' item, looked up in MBARANG by its KLP and KODE.
            sSQL = "SELECT * FROM TTRANSFERGUDANGB WHERE NO_NOTA='" & EscapeSql(txtNota.Text) & "' AND QTY<=0"
            Dim myds As New DataSet
            myds = GetDataSet("TTRANSFERGUDANGB", sSQL)
            If myds.Tables("TTRANSFERGUDANGB").Rows.Count > 0 Then
                MsgBox("Tidak bisa simpan, karena barang '" & GetFieldValue("MBARANG", "KLP='" & EscapeSql(myds.Tables("TTRANSFERGUDANGB").Rows(0)("KLP").ToString) & "' AND KODE='" & EscapeSql(myds.Tables("TTRANSFERGUDANGB").Rows(0)("KODE").ToString) & "'", "NAMA", "").ToString & "' tidak ada Qty.", vbInformation + vbOKOnly, "Pesan")
                bFormValid = True
                e.Cancel = True
            Else
                bFormValid = False
                ' The nota is passed to UNLOCKED only when closing goes ahead.
                Call UNLOCKED(eJTrans.TransferGudang, txtNota.Text)
            End If
        End If
    End Sub
    Private Sub frmTransferAntarGudang_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Ctrl+F5 is tested first and exits, because the plain F5 branch below checks only KeyCode
        ' and would otherwise also catch it.
        If e.Control And e.KeyCode = Keys.F5 Then
            frmSN_CtrlF5()
            Exit Sub
        End If

        If e.KeyCode = Keys.Escape Then
            ' Escape first hides the print panel. If Add is enabled the form is idle and closes.
            ' Otherwise, if Print is enabled, the current entry is cancelled and Print is
            ' disabled.
            If PanelCetak.Visible = True Then
                PanelCetak.Visible = False
            Else
                If cmdTambah.Enabled = True Then
                    Me.Close()
                    Exit Sub
                End If
                If cmdCetak.Enabled = True Then
                    Batal()
                    cmdCetak.Enabled = False
                End If
            End If

        ElseIf e.KeyCode = Keys.F3 Then
            ' Search toggles only when the grid has more than one row. Hiding the panel clears the
            ' text and reloads the nota's rows unfiltered.
            If GridView1.RowCount > 1 Then
                If panelSearch.Visible = False Then
                    panelSearch.Visible = True
                    txtSearch.Focus()
                Else
                    panelSearch.Visible = False
                    txtSearch.Text = ""
                    Call RefreshGrid(txtNota.Text, "")
                End If
            End If
        ElseIf e.KeyCode = Keys.F4 Then
            If cmdTambah.Enabled Then cmdTambah.PerformClick()

        ElseIf e.KeyCode = Keys.F5 Then
            If cmdUbah.Enabled Then cmdUbah.PerformClick()
        ElseIf e.KeyCode = Keys.F6 Then
            If cmdHapus.Enabled Then cmdHapus.PerformClick()
        ElseIf e.KeyCode = Keys.F7 Then
            If cmdTabel.Enabled Then cmdTabel.PerformClick()
        ElseIf e.KeyCode = Keys.F8 Then
            If cmdCetak.Enabled = True Then cmdCetak.PerformClick()

        ElseIf e.KeyCode = Keys.F12 Then
            If cmdSimpan.Enabled = True Then cmdSimpan.PerformClick()

        ElseIf e.Control And e.KeyCode = Keys.I Then
            bDariForm = True
            frmSN()
        ElseIf e.Control And e.KeyCode = Keys.E Then
            bDariForm = True
            frmEdit()
        ElseIf e.Control And e.KeyCode = Keys.Right Then
            If cmdNext.Enabled = True Then cmdNext.PerformClick()

        ElseIf e.Control And e.KeyCode = Keys.Left Then
            If cmdPrev.Enabled = True Then cmdPrev.PerformClick()
        ElseIf e.Shift And e.KeyCode = Keys.F1 Then
            ' User-edit info is shown only for a nota that already exists in TTRANSFERGUDANGA.
            If bValidFieldValue("TTRANSFERGUDANGA", "NO_NOTA='" & EscapeSql(txtNota.Text) & "'") = False Then Exit Sub
            Call ShowInfoUserEdit(eJTrans.TransferGudang, txtNota.Text)
        ElseIf e.Control And e.Shift And e.KeyCode = Keys.P Then
            FixHargaNol()
        End If
    End Sub
    ''' <summary>
    ''' Repairs every transfer detail row, across all notas, whose HARGA is null or zero. It asks
    ''' for confirmation, then shows a progress form while it works through the rows.
    ''' </summary>
    Private Sub FixHargaNol()
        Try
            If MsgBox("Proses berikut akan memperbaiki harga hpp yang nol." & vbCrLf & "Apakah proses akan dilanjutkan???", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian") = MsgBoxResult.Yes Then
                sSQL = "SELECT * FROM TTRANSFERGUDANGB WHERE IFNULL(HARGA,0)=0"
                Dim fixds As New DataSet
                fixds = GetDataSet("TTRANSFERGUDANGB", sSQL)
                If fixds.Tables("TTRANSFERGUDANGB").Rows.Count > 0 Then
                    frmProgress3.Show()
                    frmProgress3.Text = "Fixing :"
                    frmProgress3.PB.Properties.Step = 1
                    frmProgress3.PB.Properties.Minimum = 0
                    ' The maximum is the row count minus one, and PerformStep runs once per row.
                    frmProgress3.PB.Properties.Maximum = fixds.Tables("TTRANSFERGUDANGB").Rows.Count - 1
                    frmProgress3.PB.Properties.PercentView = True
                    For f = 0 To fixds.Tables("TTRANSFERGUDANGB").Rows.Count - 1
                        Dim RecnumTTRANSFERGUDANGB As String = fixds.Tables("TTRANSFERGUDANGB").Rows(f)("RECNUM").ToString
                        ' For each zero-price row, it reads the SN linked through RECNUM_BARANG
                        ' and that SN's INPOS. GetHargaBeli_SN_SetelahRefund then gives the
                        ' replacement price.
                        Dim sn As String = GetFieldValue("TTRANSFERGUDANGC", "RECNUM_BARANG='" & EscapeSql(RecnumTTRANSFERGUDANGB) & "'", "SN", "").ToString
                        Dim inpos As String = GetFieldValue("TTRANSFERGUDANGC", "SN='" & EscapeSql(sn) & "' AND RECNUM_BARANG='" & EscapeSql(RecnumTTRANSFERGUDANGB) & "'", "INPOS", "").ToString
                        Dim NewHargaHPP As Double = GetHargaBeli_SN_SetelahRefund(sn, inpos)
                        Dim QtyTTRANSFERGUDANGB As Double = CDbl(fixds.Tables("TTRANSFERGUDANGB").Rows(f)("QTY"))
                        ' Numbers are formatted with the invariant culture so the SQL always gets
                        ' '.' as the decimal separator. Price 1500.5 with QTY 3 writes HARGA
                        ' '1500.5' and TOTAL '4501.5'.
                        sSQL = "UPDATE TTRANSFERGUDANGB SET HARGA='" & NewHargaHPP.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',TOTAL='" & (NewHargaHPP * QtyTTRANSFERGUDANGB).ToString(System.Globalization.CultureInfo.InvariantCulture) & "' WHERE RECNUM='" & EscapeSql(RecnumTTRANSFERGUDANGB) & "'"
                        ExecuteSQL(sSQL)
                        frmProgress3.PB.PerformStep()
                        frmProgress3.PB.Update()
                    Next f
                    frmProgress3.Close()
                Else
                    MsgBox("Tidak ditemukan barang dengan harga hpp nol.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Pesan")
                End If
            End If

        Catch ex As Exception
            ' On an error the progress form closes and the message is shown. Rows updated before
            ' the failure keep their new values.
            frmProgress3.Close()
            MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Pesan")
        End Try

    End Sub

    Private Sub frmTransferAntarGudang_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LockedControl(False)
        cmdTambah.Focus()
        SetIconToolbar()
        setTombol(True)
        cmdCetak.Enabled = False
        lblCetak.Text = ""

        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        ' The branch label and fields appear only when bAdaToko is set. The same flag also makes
        ' the target warehouse hand focus to txtToko.
        If bAdaToko = True Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If
        GridView1.Columns.ColumnByName("ROW_NO").VisibleIndex = 0
        GridView1.Columns("NAMA").VisibleIndex = 1
        GridView1.Columns("QTY").VisibleIndex = 2
        GridView1.Columns("SATUAN").VisibleIndex = 3
        GridView1.Columns("HARGA").VisibleIndex = 4
        GridView1.Columns("TOTAL").VisibleIndex = 5


        ' HARGA_TRF_GUDANG "0" hides price and total for everyone at first.
        If GetFieldValue("MSYSTEM", "", "HARGA_TRF_GUDANG", "").ToString = "0" Then
            GridView1.Columns("HARGA").Visible = False
            GridView1.Columns("TOTAL").Visible = False
        End If
        If sUserName.ToUpper <> "ADMINISTRATOR" Then
            If iLevelUser.ToUpper <> "ADMIN" Then
                ' This runs after the setting above. For users who are neither ADMINISTRATOR nor
                ' of level ADMIN, bHideHPP decides visibility, even when HARGA_TRF_GUDANG is "0".
                GridView1.Columns("HARGA").Visible = bHideHPP
                GridView1.Columns("TOTAL").Visible = bHideHPP
            End If
        End If
        ' TRANSFER_GD_EDIT_HARGA "0" makes HARGA editable with a white cell. Any other value makes
        ' it read-only and shades it LemonChiffon.
        If GetFieldValue("MSYSTEM", "", "TRANSFER_GD_EDIT_HARGA", "").ToString = "0" Then
            GridView1.Columns("HARGA").OptionsColumn.AllowEdit = True
            GridView1.Columns("HARGA").OptionsColumn.AllowFocus = True
            GridView1.Columns("HARGA").OptionsColumn.ReadOnly = False
            GridView1.Columns("HARGA").AppearanceCell.BackColor = Color.White
        Else
            GridView1.Columns("HARGA").OptionsColumn.AllowEdit = False
            GridView1.Columns("HARGA").OptionsColumn.AllowFocus = False
            GridView1.Columns("HARGA").OptionsColumn.ReadOnly = True
            GridView1.Columns("HARGA").AppearanceCell.BackColor = Color.LemonChiffon
        End If
        ' CDbl needs a numeric setting value. A value of 0 shows the handover panel, which adds
        ' the receiving-user step after the target warehouse.
        If CDbl(GetFieldValue("MSYSTEM", "", "TRANSFER_GUDANG_SERAH_TERIMA", "").ToString) = 0 Then
            panelUser.Visible = True
        Else
            panelUser.Visible = False

        End If
        ' INFO_IMEI_TRANSAKSI "0" shows the second grid. Any other value hides it.
        If GetFieldValue("MSYSTEM", "", "INFO_IMEI_TRANSAKSI", "").ToString = "0" Then
            GridControl1.Visible = True
        Else
            GridControl1.Visible = False

        End If
        grdGrid.Refresh()
    End Sub

    Private Sub frmTransferAntarGudang_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Sizes follow the form. A form 700 high with PanelControl2 80 high gives PanelControl1
        ' 600 and the grid 400.
        PanelControl1.Width = Me.Width - 20
        PanelControl1.Height = Me.Height - PanelControl2.Height - 20
        grdGrid.Height = Me.Height - 300
    End Sub

    Private Sub cmdTambah_Click(sender As Object, e As EventArgs) Handles cmdTambah.Click
        ' Nothing changes unless cekPermission allows adding for "T2".
        If cekPermission(iLevelUser, "T2", eTipeProses.Tambah, "") = False Then Exit Sub
        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdCetak.Enabled = False
        cmdPrev.Enabled = False
        cmdNext.Enabled = False
        LockedControl(True)
        ClearForm()
        bEdit = False
        dtTgl.DateTime = Now
        lblCetak.Text = "0"
        txtDrGD.Enabled = True
        txtKeGD.Enabled = True

        ' The date is set before this call because GetAutoNumber takes it to produce the new nota
        ' number.
        txtNota.Text = GetAutoNumber(eJTrans.TransferGudang, dtTgl.DateTime, "").ToString
        Me.txtUserBuat.Text = sUserName
        ' When the handover panel is hidden there is no receiving-user step, so the sending and
        ' receiving users default to the current user.
        If panelUser.Visible = False Then
            txtUserTuju.Text = sUserName
            txtUserTerima.Text = sUserName
        End If
        txtRef.Focus()
        Timer1.Enabled = True
    End Sub
    Private Sub cmdBatal_Click(sender As Object, e As EventArgs)
        setTombol(True)
        ClearForm()
        cmdTambah.Focus()
    End Sub
    Private Sub cmdKeluar_Click(sender As Object, e As EventArgs) Handles cmdKeluar.Click
        ' An enabled Save button means there is unsaved entry, so the user is asked before
        ' closing. Either way, Close still goes through the FormClosing quantity check.
        If cmdSimpan.Enabled = True Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah anda tetap ingin menutup form ini?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian") = MsgBoxResult.Yes Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub

End Class
