' Shows, validates and toggles editing of one TTUKARSNJUAL record that pairs an old serial number
' (SN_LAMA) with a replacement serial number (SN2) and a target warehouse (GD2). RefreshData loads
' one record by its NO_FAKTUR key into the editors. setTombol switches between a browse state and
' an edit state and drives LockedControl so that button and field states change together.
' DataIsValid checks both serial numbers against STATUS_SN, taking a different path depending on
' the shared bEdit flag. The load handler must run SetIconToolbar and setTombol(True) before the
' user can use the form.
Imports BELREVEX.CELLULAR

Partial Public Class frmTukarSNJual
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Every toolbar button takes its image from the shared list on frmUtama, so these indices
    ''' depend on the order of images in that list.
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
    End Sub

    ''' <summary>
    ''' True gives the browse state: Add and Table are enabled, Edit, Delete and Save are disabled,
    ''' and the fields are read-only. False gives the reverse. The Print and Exit buttons are never
    ''' changed here.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdTabel.Enabled = bCheck
        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck
        LockedControl(Not bCheck)
    End Sub

    ''' <summary>
    ''' Does not reset txtPelanggan, txtNamaBarang2, txtToko, txtHPP_SNganti, lblLocked or any
    ''' button state. Callers that need those reset must handle them separately.
    ''' </summary>
    Private Sub ClearForm()
        txtFaktur.Text = ""
        txtRef.Text = ""
        dtTgl.Text = ""
        lblCetak.Text = ""
        txtSNLama.Text = ""
        txtNoFaktur.Text = ""
        txtNamaBarang.Text = ""
        txtGD.Text = ""
        txtNamaGd.Text = ""
        txtPelangganDummy.Text = ""
        txtHarga.Value = 0
        txtHPP_SNlama.Value = 0
        txtSNPengganti.Text = ""
        txtGD2.Text = ""
        txtKet.Text = ""
        txtHarga2.Value = 0
    End Sub

    ''' <summary>
    ''' True makes the input fields editable and shows their lookup buttons, despite the parameter
    ''' name, because each ReadOnly is set to Not bLocked. txtFaktur, lblCetak and txtHarga stay
    ''' read-only in every state.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        txtFaktur.Properties.ReadOnly = True
        txtRef.Properties.ReadOnly = Not bLocked
        dtTgl.Properties.ReadOnly = Not bLocked
        lblCetak.Properties.ReadOnly = True

        txtSNLama.Properties.ReadOnly = Not bLocked
        txtSNLama.Enabled = True
        txtSNLama.Properties.Buttons(0).Visible = bLocked

        txtHarga.Properties.ReadOnly = True
        txtHPP_SNlama.Properties.ReadOnly = Not bLocked

        txtSNPengganti.Properties.ReadOnly = Not bLocked
        txtSNPengganti.Properties.Buttons(0).Visible = bLocked

        txtGD2.Properties.ReadOnly = Not bLocked
        txtGD2.Properties.Buttons(0).Visible = bLocked

        txtKet.Properties.ReadOnly = Not bLocked
        txtHarga2.Properties.ReadOnly = Not bLocked
    End Sub

    ''' <summary>
    ''' Loads the first row matching sKey. If no row matches, ClearForm runs and the button states
    ''' are left unchanged. Any exception, including a DBNull in TGL or in a numeric column during
    ''' the casts below, is shown in a message box, and the fields already filled are kept.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Try
            sSQL = "SELECT * FROM TTUKARSNJUAL WHERE NO_FAKTUR='" & SqlEsc(sKey) & "'"
            Dim myData As New DataSet
            myData = GetDataSet("TTUKARSNJUAL", sSQL)
            If myData.Tables("TTUKARSNJUAL").Rows.Count > 0 Then
                txtFaktur.Text = myData.Tables("TTUKARSNJUAL").Rows(0).Item("NO_FAKTUR").ToString
                txtRef.Text = myData.Tables("TTUKARSNJUAL").Rows(0).Item("REF").ToString
                dtTgl.DateTime = CType(myData.Tables("TTUKARSNJUAL").Rows(0).Item("TGL"), Date)
                ' The integer print count is implicitly converted to text for the label.
                lblCetak.Text = CType(myData.Tables("TTUKARSNJUAL").Rows(0).Item("ICETAK"), Integer)
                txtSNLama.Text = myData.Tables("TTUKARSNJUAL").Rows(0).Item("SN_LAMA").ToString

                txtNoFaktur.Text = myData.Tables("TTUKARSNJUAL").Rows(0).Item("FAKTUR_BELI").ToString
                txtNamaBarang.Text = myData.Tables("TTUKARSNJUAL").Rows(0).Item("NAMA").ToString
                txtGD.Text = myData.Tables("TTUKARSNJUAL").Rows(0).Item("GD").ToString
                ' The warehouse name is looked up in MGUDANG and defaults to an empty string when
                ' the code is not found.
                txtNamaGd.Text = GetFieldValue("MGUDANG", "KODE='" & SqlEsc(txtGD.Text) & "'", "NAMA", "").ToString

                txtPelangganDummy.Text = myData.Tables("TTUKARSNJUAL").Rows(0).Item("PELANGGAN").ToString
                txtPelanggan.Text = myData.Tables("TTUKARSNJUAL").Rows(0).Item("NPELANGGAN").ToString
                txtKet.Text = myData.Tables("TTUKARSNJUAL").Rows(0).Item("KET").ToString
                txtGD2.Text = myData.Tables("TTUKARSNJUAL").Rows(0).Item("GD2").ToString
                txtSNPengganti.Text = myData.Tables("TTUKARSNJUAL").Rows(0).Item("SN2").ToString

                txtHarga.Value = CDbl(myData.Tables("TTUKARSNJUAL").Rows(0).Item("HARGA"))
                txtHPP_SNlama.Value = CDbl(myData.Tables("TTUKARSNJUAL").Rows(0).Item("HPP_SN"))

                txtNamaBarang2.Text = myData.Tables("TTUKARSNJUAL").Rows(0).Item("NAMA2").ToString
                txtToko.Text = myData.Tables("TTUKARSNJUAL").Rows(0).Item("CABANG").ToString
                txtHarga2.Value = CDbl(myData.Tables("TTUKARSNJUAL").Rows(0).Item("HARGA2"))

                ' The lock check only shows or hides lblLocked. Edit and Delete are enabled below
                ' whatever it returns.
                If ModuleProject.LockTransaksi(ModuleProject.eLockTrans.TukarImeiJual, txtFaktur.Text, dtTgl.DateTime, False, True) Then
                    lblLocked.Visible = True
                Else
                    lblLocked.Visible = False
                End If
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
    ''' The checks run in a fixed order. The first failure shows a message, moves focus to the
    ''' offending field and returns False. When an exception is caught, the function falls through
    ''' and returns the default False.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            Dim iJFORM, iINPOS, iINPOS2 As String

            If txtSNLama.Text = "" Then
                MsgBox("SN lama tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtSNLama.Focus()
                Return False
            End If

            ' For a new record, the old serial number must exist in STATUS_SN. Its MK='K' row must
            ' also have a JFORM in the accepted set. If there is no MK='K' row, JFORM defaults to
            ' "" and the record is rejected.
            If bEdit = False Then
                If bValidFieldValue("STATUS_SN", "SN='" & SqlEsc(txtSNLama.Text) & "'") = False Then
                    MsgBox("Serial Number tidak ditemukan", MsgBoxStyle.Exclamation)
                    txtSNLama.Focus()
                    Return False
                Else
                    iJFORM = GetFieldValue("STATUS_SN", "SN='" & SqlEsc(txtSNLama.Text) & "' AND MK='K'", "JFORM", "").ToString
                    If iJFORM <> "C" AndAlso iJFORM <> "E" AndAlso iJFORM <> "G" AndAlso iJFORM <> "L" AndAlso iJFORM <> "9" AndAlso iJFORM <> "H" Then
                        StatusSN(txtSNLama.Text, "", False)
                        txtSNLama.Focus()
                        Return False
                    End If
                End If

            Else
                ' When editing, the INPOS2 value stored on this record must still equal the serial
                ' number's current INPOS in STATUS_SN. Otherwise StatusSN reports the serial
                ' number's status and validation fails.
                iINPOS2 = GetFieldValue("TTUKARSNJUAL", "NO_FAKTUR='" & SqlEsc(txtFaktur.Text) & "'", "INPOS2", "").ToString
                iINPOS = GetFieldValue("STATUS_SN", "SN='" & SqlEsc(txtSNLama.Text) & "'", "INPOS", "").ToString
                If iINPOS2 <> iINPOS Then
                    StatusSN(txtSNLama.Text, "", False)
                    txtSNLama.Focus()
                    Return False
                End If
            End If

            ' A zero cost is allowed only after the user confirms it. Answering No returns focus
            ' to the cost field.
            If txtHPP_SNlama.Value = 0 Then
                If MsgBox("Apakah Harga Modal (HPP) Imei Retur sengaja ingin dibuat tanpa ada Harga (Harga Nol)?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.No Then
                    txtHPP_SNlama.Focus()
                    Return False
                End If
            End If

            If txtGD2.Text = "" Then
                MsgBox("Gudang tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtGD2.Focus()
                Return False
            End If

            ' Single-branch mode: when MSYSTEM.MLOGIN_GD is "0", the user must be mapped in
            ' MLOGIN_GD to the chosen warehouse or to the code 'SG'. For any other setting, the
            ' code only needs to exist in MGUDANG.
            If bMultiCabang = False Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If bValidFieldValue("MLOGIN_GD", "GD='" & SqlEsc(txtGD2.Text) & "' AND UID='" & SqlEsc(sUserName) & "'") = False Then
                        If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlEsc(sUserName) & "'") = False Then
                            MsgBox("Gudang tidak terdaftar di Master User untuk user '" & sUserName & "'.", MsgBoxStyle.Information, "Pesan")
                            txtGD2.Focus()
                            Return False
                        End If
                    End If
                Else
                    If bValidFieldValue("MGUDANG", "KODE='" & SqlEsc(txtGD2.Text) & "'") = False Then
                        MsgBox("Salah pengisian di kolom gudang.", MsgBoxStyle.Information, "Pesan")
                        txtGD2.Focus()
                        Return False
                    End If
                End If
            Else
                ' Multi-branch mode: the warehouse must belong to the branch in txtToko when
                ' bAdaToko is set, and to sToko otherwise.
                If bValidFieldValue("MGUDANG", "KODE='" & SqlEsc(txtGD2.Text) & "'" & " AND CABANG='" & SqlEsc(IIf(bAdaToko, txtToko.Text, sToko)) & "'") = False Then
                    MsgBox("Salah pengisian di kolom gudang.", MsgBoxStyle.Information, "Pesan")
                    txtGD2.Focus()
                    Return False
                End If
            End If

            If txtSNPengganti.Text = "" Then
                MsgBox("SN baru tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtSNPengganti.Focus()
                Return False
            End If

            ' For a new record, the replacement serial number must exist, have MK = "M", and sit
            ' in the warehouse chosen in txtGD2. For example, a serial number with MK "M" in a
            ' different warehouse is rejected by StatusSN.
            Dim iMK As String
            If bEdit = False Then
                If bValidFieldValue("STATUS_SN", "SN='" & SqlEsc(txtSNPengganti.Text) & "'") Then
                    iMK = GetFieldValue("STATUS_SN", "SN='" & SqlEsc(txtSNPengganti.Text) & "'", "MK", "").ToString
                    If iMK = "M" Then
                        Dim iGD As String
                        iGD = GetFieldValue("STATUS_SN", "SN='" & SqlEsc(txtSNPengganti.Text) & "'", "GD", "").ToString
                        If iGD <> txtGD2.Text Then
                            StatusSN(txtSNPengganti.Text, "", False)
                            txtSNPengganti.Focus()
                            Return False
                        End If
                    Else
                        StatusSN(txtSNPengganti.Text, "", False)
                        txtSNPengganti.Focus()
                        Return False
                    End If
                Else
                    MsgBox("Serial Number tidak ditemukan", MsgBoxStyle.Exclamation)
                    txtSNPengganti.Focus()
                    Return False
                End If

            Else
                ' When editing, the replacement serial number is checked the same way as the old
                ' one, but against the record's INPOS3 column.
                iINPOS2 = GetFieldValue("TTUKARSNJUAL", "NO_FAKTUR='" & SqlEsc(txtFaktur.Text) & "'", "INPOS3", "").ToString
                iINPOS = GetFieldValue("STATUS_SN", "SN='" & SqlEsc(txtSNPengganti.Text) & "'", "INPOS", "").ToString
                If iINPOS2 <> iINPOS Then
                    StatusSN(txtSNPengganti.Text, "", False)
                    txtSNPengganti.Focus()
                    Return False
                End If
            End If

            ' Filling the replacement cost is a side effect of successful validation on new
            ' records. Code that reads txtHPP_SNganti must therefore call this function first.
            If bEdit = False Then
                txtHPP_SNganti.Value = GetHPP_SN(txtSNPengganti.Text)
            End If
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Function

    Private Sub frmTukarSNJual_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        cmdTambah.Focus()
    End Sub

    ''' <summary>
    ''' Escape closes the print panel first if it is visible. Otherwise it closes the form in the
    ''' browse state, or cancels editing by restoring the browse state and clearing the fields. Each
    ''' function key clicks its button only while that button is enabled.
    ''' </summary>
    Private Sub frmTukarSNJual_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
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
            If cmdTambah.Enabled = True Then
                cmdTambah.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F5 Then
            If cmdUbah.Enabled = True Then
                cmdUbah.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F6 Then
            If cmdHapus.Enabled = True Then
                cmdHapus.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F7 Then
            If cmdTabel.Enabled = True Then
                cmdTabel.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F8 Then
            If cmdCetak.Enabled = True Then
                cmdCetak.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F12 Then
            If cmdSimpan.Enabled = True Then
                cmdSimpan.PerformClick()
            End If
        ElseIf e.Shift And e.KeyCode = Keys.F1 Then
            If bValidFieldValue("TTUKARSNJUAL", "NO_FAKTUR='" & SqlEsc(txtFaktur.Text) & "'") = False Then Exit Sub
            ShowInfoUserEdit(ModuleProject.eJTrans.TukarImeiJual, txtFaktur.Text)
        End If
    End Sub

    ''' <summary>
    ''' Runs SetIconToolbar before setTombol(True). Print stays disabled until something else
    ''' enables it.
    ''' </summary>
    Private Sub frmTukarSNJual_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cmdTambah.Focus()
        Call SetIconToolbar()
        Call setTombol(True)
        cmdCetak.Enabled = False
    End Sub

    ''' <summary>
    ''' Enter moves focus along the entry order, from the reference field to the date.
    ''' </summary>
    Private Sub txtRef_KeyDown(sender As Object, e As KeyEventArgs) Handles txtRef.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Up and Down are marked handled so the date editor does not act on them further.
    ''' </summary>
    Private Sub dtTgl_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSNLama.Focus()
        ElseIf e.KeyCode = Keys.Down Then
            e.Handled = True
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Backslashes are doubled first and single quotes after, so a\b becomes a\\b and a'b becomes
    ''' a''b. Nothing becomes an empty string, so callers can pass unset text safely.
    ''' </summary>
    Private Function SqlEsc(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

End Class
