' Provides the state logic for a form that records the swap of a purchased item's serial number
' for a replacement serial. The toolbar buttons, editor locking and form clearing are driven by
' setTombol, which switches between a browse state and an editing state. RefreshData loads one
' saved record by invoice number. DataIsValid runs a fixed sequence of database lookups before a
' save and stops at the first failure, focusing the offending field. Key handlers map Escape and
' the function keys onto the toolbar buttons, and only when those buttons are enabled.
Imports System.Data
Imports MySql.Data.MySqlClient
Imports BELREVEX
Imports DevExpress.XtraEditors

Partial Public Class frmTukarSNBeli
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Doubles backslashes and single quotes so the value can sit inside a single-quoted SQL
    ''' literal. For example, O'Ne\x becomes O''Ne\\x. Nothing becomes an empty string.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Every button takes its image from the main form's shared toolbar image list, using indexes 1
    ''' through 7 in button order.
    ''' </summary>
    Private Sub SetIconToolbar()
        Me.cmdTambah.ImageList = frmUtama.ToolbarImageList2
        Me.cmdTambah.ImageIndex = 1
        Me.cmdUbah.ImageList = frmUtama.ToolbarImageList2
        Me.cmdUbah.ImageIndex = 2
        Me.cmdHapus.ImageList = frmUtama.ToolbarImageList2
        Me.cmdHapus.ImageIndex = 3
        Me.cmdTabel.ImageList = frmUtama.ToolbarImageList2
        Me.cmdTabel.ImageIndex = 4
        Me.cmdCetak.ImageList = frmUtama.ToolbarImageList2
        Me.cmdCetak.ImageIndex = 5
        Me.cmdSimpan.ImageList = frmUtama.ToolbarImageList2
        Me.cmdSimpan.ImageIndex = 6
        Me.cmdKeluar.ImageList = frmUtama.ToolbarImageList2
        Me.cmdKeluar.ImageIndex = 7
    End Sub


    ''' <summary>
    ''' True gives the browse state: Tambah and Tabel are on, Ubah, Hapus and Simpan are off, and
    ''' the editors are read-only. False gives the reverse, the editing state. Callers set cmdCetak
    ''' separately.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdTabel.Enabled = bCheck
        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck
        LockedControl(Not bCheck)
    End Sub

    Private Sub ClearForm()
        txtFaktur.Text = ""
        txtRef.Text = ""
        dtTgl.Text = ""
        lblCetak.Text = ""
        txtSNLama.Text = ""
        txtNoFaktur.Text = ""
        txtNamaBarang.Text = ""
        txtHarga.Value = 0
        txtGD.Text = ""
        txtSuppDummy.Text = ""
        txtSNPengganti.Text = ""
        txtGD2.Text = ""
        txtKet.Text = ""
        txtNamaBarang2.Text = ""
        txtHarga.Value = 0
        txtHarga2.Value = 0
    End Sub

    ''' <summary>
    ''' Passing True makes the entry fields editable and shows the lookup buttons on txtSNLama and
    ''' txtGD2. Passing False makes them read-only and hides those buttons. txtFaktur and lblCetak
    ''' stay read-only in both cases.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        txtFaktur.Properties.ReadOnly = True
        txtRef.Properties.ReadOnly = Not bLocked
        dtTgl.Properties.ReadOnly = Not bLocked
        lblCetak.Properties.ReadOnly = True
        txtSNLama.Properties.ReadOnly = Not bLocked
        txtSNLama.Properties.Buttons(0).Visible = bLocked
        txtSNPengganti.Properties.ReadOnly = Not bLocked
        txtGD2.Properties.ReadOnly = Not bLocked
        txtGD2.Properties.Buttons(0).Visible = bLocked
        txtKet.Properties.ReadOnly = Not bLocked
        txtNamaBarang2.Properties.ReadOnly = Not bLocked
        txtHarga2.Properties.ReadOnly = Not bLocked
    End Sub

    ''' <summary>
    ''' Reads the TTUKARSNBELI row whose NO_FAKTUR matches sKey into the editors. It uses the shared
    ''' sSQL variable and the first matching row. If no row matches, the form is cleared instead.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Try
            sSQL = "SELECT * FROM TTUKARSNBELI WHERE NO_FAKTUR='" & SqlText(sKey) & "'"
            Dim myTableAdapter As New DataSet
            myTableAdapter = GetDataSet("TTUKARSNBELI", sSQL)
            If myTableAdapter.Tables("TTUKARSNBELI").Rows.Count > 0 Then
                txtFaktur.Text = myTableAdapter.Tables("TTUKARSNBELI").Rows(0)("NO_FAKTUR").ToString
                txtRef.Text = myTableAdapter.Tables("TTUKARSNBELI").Rows(0)("REF").ToString
                ' CDate, CInt and CDbl throw on a null column, so a record with an empty TGL,
                ' ICETAK, HARGA or HARGA2 lands in the Catch with the fields filled only up to
                ' that point.
                dtTgl.DateTime = CDate(myTableAdapter.Tables("TTUKARSNBELI").Rows(0)("TGL"))
                lblCetak.Text = CStr(CInt(myTableAdapter.Tables("TTUKARSNBELI").Rows(0)("ICETAK")))
                txtSNLama.Text = myTableAdapter.Tables("TTUKARSNBELI").Rows(0)("SN_LAMA").ToString
                txtNoFaktur.Text = myTableAdapter.Tables("TTUKARSNBELI").Rows(0)("FAKTUR_BELI").ToString
                txtNamaBarang.Text = myTableAdapter.Tables("TTUKARSNBELI").Rows(0)("NAMA").ToString
                txtGD.Text = myTableAdapter.Tables("TTUKARSNBELI").Rows(0)("GD").ToString
                ' The warehouse name is not stored in the record. It is looked up in MGUDANG by
                ' code, and an unknown code gives an empty name.
                txtNamaGd.Text = GetFieldValue("MGUDANG", "KODE='" & SqlText(txtGD.Text) & "'", "NAMA", "").ToString
                txtSuppDummy.Text = myTableAdapter.Tables("TTUKARSNBELI").Rows(0)("SUPP").ToString
                txtSupplier.Text = myTableAdapter.Tables("TTUKARSNBELI").Rows(0)("SUPPLIER").ToString
                txtKet.Text = myTableAdapter.Tables("TTUKARSNBELI").Rows(0)("KET").ToString
                txtGD2.Text = myTableAdapter.Tables("TTUKARSNBELI").Rows(0)("GD2").ToString
                txtSNPengganti.Text = myTableAdapter.Tables("TTUKARSNBELI").Rows(0)("SN2").ToString
                txtHarga.Value = CDbl(myTableAdapter.Tables("TTUKARSNBELI").Rows(0)("HARGA"))
                txtNamaBarang2.Text = myTableAdapter.Tables("TTUKARSNBELI").Rows(0)("NAMA2").ToString
                txtKLP.Text = myTableAdapter.Tables("TTUKARSNBELI").Rows(0)("KLP2").ToString
                txtKode.Text = myTableAdapter.Tables("TTUKARSNBELI").Rows(0)("KODE2").ToString
                txtToko.Text = myTableAdapter.Tables("TTUKARSNBELI").Rows(0)("CABANG").ToString
                txtHarga2.Value = CDbl(myTableAdapter.Tables("TTUKARSNBELI").Rows(0)("HARGA2"))
                ' Shows the locked label when LockTransaksi reports this invoice and date as
                ' locked.
                If LockTransaksi(13, txtFaktur.Text, dtTgl.DateTime, False, True) Then
                    lblLocked.Visible = True
                Else
                    lblLocked.Visible = False
                End If
                ' Ubah and Hapus are enabled once a record is found, whatever state setTombol last
                ' set.
                cmdUbah.Enabled = True
                cmdHapus.Enabled = True
            Else
                ClearForm()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Checks are done in order and the first failure returns False after a message or status
    ''' display. An exception also ends in False, because the Catch falls through to the Boolean
    ''' default.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try

            If txtSNLama.Text = "" Then
                MsgBox("SN lama tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtSNLama.Focus()
                Return False
            End If

            ' Only new records (bEdit False) check the old SN. It must exist in STATUS_SN, it must
            ' not have MK equal to K, and it must not have an open TRETURJUAL2C entry with an
            ' empty IMEI_GANTI, which the code reports as being in service.
            If bEdit = False Then
                If bValidFieldValue("STATUS_SN", "SN='" + SqlText(txtSNLama.Text) + "'") = False Then
                    MsgBox("SN tidak ditemukan.", MsgBoxStyle.Information, "Pesan")
                    txtSNLama.Focus()
                    Return False
                End If

                If GetFieldValue("STATUS_SN", "SN='" + SqlText(txtSNLama.Text) + "'", "MK", "").ToString = "K" Then
                    StatusSN(txtSNLama.Text, "", False)
                    txtSNLama.Focus()
                    Return False
                End If

                If bValidFieldValue("TRETURJUAL2C", "SN='" + SqlText(txtSNLama.Text) + "' AND IFNULL(IMEI_GANTI,'')=''") Then
                    fPlaySound(Application.StartupPath + "\Sound\Error.wav")
                    StatusSN(txtSNLama.Text, "Imei sedang diservice", False)
                    txtSNLama.Focus()
                    txtSNLama.SelectionStart = 0
                    txtSNLama.SelectionLength = txtSNLama.Text.Length
                    Return False
                End If
            End If

            If txtSNPengganti.Text = "" Then
                MsgBox("SN pengganti tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtSNPengganti.Focus()
                Return False
            End If

            ' For a new record the replacement SN must not already exist in STATUS_SN.
            If bEdit = False Then
                If bValidFieldValue("STATUS_SN", "SN='" + SqlText(txtSNPengganti.Text) + "'") Then
                    StatusSN(txtSNPengganti.Text, "", False)
                    txtSNPengganti.Focus()
                    Return False
                End If
            End If

            If txtGD2.Text = "" Then
                MsgBox("Gudang tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtGD2.Focus()
                Return False
            End If

            ' Single-branch setups with MLOGIN_GD set to "0" require the user to be registered in
            ' MLOGIN_GD for this warehouse or for SG. Other single-branch setups only require the
            ' warehouse to exist in MGUDANG.
            If bMultiCabang = False Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If bValidFieldValue("MLOGIN_GD", "GD='" + SqlText(txtGD2.Text) + "' AND UID='" + SqlText(sUserName) + "'") = False Then
                        If bValidFieldValue("MLOGIN_GD", "GD='" + "SG" + "' AND UID='" + SqlText(sUserName) + "'") = False Then
                            MsgBox("Gudang tidak terdaftar di Master User untuk user '" + sUserName + "'.", MsgBoxStyle.Information, "Pesan")
                            txtGD2.Focus()
                            Return False
                        End If
                    End If
                Else
                    If bValidFieldValue("MGUDANG", "KODE='" + SqlText(txtGD2.Text) + "'") = False Then
                        MsgBox("Salah pengisian di kolom gudang.", MsgBoxStyle.Information, "Pesan")
                        txtGD2.Focus()
                        Return False
                    End If
                End If
            Else
                ' In multi-branch mode the warehouse must belong to the branch in txtToko when
                ' bAdaToko is set, and otherwise to the branch in sToko.
                If bValidFieldValue("MGUDANG", "KODE='" & SqlText(txtGD2.Text) & "' AND CABANG='" & SqlText(IIf(bAdaToko = True, txtToko.Text, sToko)) & "'") = False Then
                    MsgBox("Salah pengisian di kolom gudang.", MsgBoxStyle.Information, "Pesan")
                    txtGD2.Focus()
                    Return False
                End If
            End If

            If txtKLP.Text = "" Then
                MsgBox("Cari Barang Pengganti dahulu", MsgBoxStyle.Information, "Pesan")
                txtKLP.Focus()
                Return False
            End If

            If txtHarga2.Value = 0 Then
                MsgBox("Harga tidak boleh kosong", MsgBoxStyle.Information, "Pesan")
                txtHarga2.Focus()
                Return False
            End If

            ' Changing to a different item name needs authorization. Each non-empty AUTHORIZED,
            ' AUTHORIZED2 or AUTHORIZED3 setting is compared with the user's level, ignoring case.
            ' For example, with AUTHORIZED set to ADMIN, AUTHORIZED2 empty and a user level of
            ' admin, bLevel(0) is True and no prompt appears.
            If txtNamaBarang.Text <> txtNamaBarang2.Text Then
                Dim bLevel(2) As Boolean
                If GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper <> "" Then
                    bLevel(0) = iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper
                End If
                If GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper <> "" Then
                    bLevel(1) = iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper
                End If
                If GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper <> "" Then
                    bLevel(2) = iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper
                End If
                If bLevel(0) = False And bLevel(1) = False And bLevel(2) = False Then
                    ' Without a matching level, the first save attempt opens the authorization
                    ' dialog and fails. The next attempt, made after bAuthorized has been set,
                    ' passes and resets the flag, so each authorization covers only one save.
                    If bAuthorized = False Then
                        frmAuthorized.lblInfo.Text = "Masukan Password dengan user authorized"
                        frmAuthorized.ShowDialog()
                        Return False
                    Else
                        bAuthorized = False
                    End If
                End If
            End If

            Return True

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Function

    ''' <summary>
    ''' Focus returns to the add button every time the form is activated.
    ''' </summary>
    Private Sub frmTukarSNBeli_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        cmdTambah.Focus()
    End Sub

    Private Sub frmTukarSNBeli_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape first closes the print panel. Otherwise, in the browse state it closes the form,
        ' and in the editing state it cancels the edit by returning to the browse state with a
        ' cleared form.
        If e.KeyCode = Keys.Escape Then
            If PanelCetak.Visible = True Then
                PanelCetak.Visible = False
            Else
                If cmdTambah.Enabled = True Then
                    Me.Close()
                Else
                    setTombol(True)
                    ClearForm()
                    cmdTambah.Focus()
                    cmdCetak.Enabled = False
                End If
            End If
        ElseIf e.KeyCode = Keys.F4 Then
            If cmdTambah.Enabled = True Then cmdTambah.PerformClick()
        ElseIf e.KeyCode = Keys.F5 Then
            If cmdUbah.Enabled = True Then cmdUbah.PerformClick()
        ElseIf e.KeyCode = Keys.F6 Then
            If cmdHapus.Enabled = True Then cmdHapus.PerformClick()
        ElseIf e.KeyCode = Keys.F7 Then
            If cmdTabel.Enabled = True Then cmdTabel.PerformClick()
        ElseIf e.KeyCode = Keys.F8 Then
            If cmdCetak.Enabled = True Then cmdCetak.PerformClick()
        ElseIf e.KeyCode = Keys.F12 Then
            If cmdSimpan.Enabled = True Then cmdSimpan.PerformClick()
        ElseIf e.Shift And e.KeyCode = Keys.F1 Then
            If bValidFieldValue("TTUKARSNBELI", "NO_FAKTUR='" + SqlText(txtFaktur.Text) + "'") = False Then Exit Sub
            ShowInfoUserEdit(eJTrans.TukarImeiBeli, txtFaktur.Text)
        End If
    End Sub

    ''' <summary>
    ''' The form starts in the browse state with printing disabled until a record is loaded.
    ''' </summary>
    Private Sub frmTukarSNBeli_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmdTambah.Focus()
        SetIconToolbar()
        setTombol(True)
        cmdCetak.Enabled = False
    End Sub

    ''' <summary>
    ''' Enter moves focus through the header fields from reference to date, and then to the old SN.
    ''' </summary>
    Private Sub txtRef_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRef.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl.Focus()
        End If
    End Sub

    Private Sub dtTgl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSNLama.Focus()
        ElseIf e.KeyCode = Keys.Down Then
            e.Handled = True
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub
  End Class
