' Runs the swap-stock service entry form, which records one serviced IMEI (SN) being swapped for
' an owned IMEI (SN2) under an auto-numbered invoice. The form alternates between browse mode and
' entry mode through setTombol, which also flips field editability via LockedControl. Add (F4)
' starts a new entry and Change (F5) edits the shown one after taking a lock on its number. Save
' (F12) validates, writes and refreshes. Escape, closing the form and a finished save release that
' lock, and the enabled state of the buttons is what the key handler and cmdSimpan_Click read to
' tell the modes apart.
Partial Public Class frmSwapStockService
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Makes text safe to embed in a single-quoted SQL literal: Nothing becomes an empty string,
    ''' and each backslash and each quote is doubled, so AB'1 becomes AB''1. Every value below that
    ''' is concatenated into a WHERE clause passes through here.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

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
    ''' True gives browse mode: Add and Table are on; Change, Delete and Save are off; and the
    ''' inputs are read-only. False gives entry mode, the exact opposite. SimpanData's
    ''' setTombol(True) is also what turns Save off to signal success.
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
    ''' The code fields txtKLP, txtKODE, txtKLP2, txtKODE2, txtTipeBarangTukar, txtInpos and
    ''' txtInpos3 are not reset here.
    ''' </summary>
    Private Sub ClearForm()
        txtFaktur.Text = ""

        txtNamaToko.Text = ""
        txtToko.Text = ""
        txtSN.Text = ""
        txtTipeBarang.Text = ""
        txtGD.Text = ""
        dtTgl.Text = ""
        txtPelanggan.Text = ""
        txtFakturJual.Text = ""
        txtHargaJual.Value = 0
        txtNilaiHppPlus.Value = 0
        txtSNTukar.Text = ""
        txtGD2.Text = ""
        txtFakturTukar.Text = ""
        txtNilaiHppMin.Value = 0
        txtHPP.Value = 0
        txtKet1.Text = ""
        txtKet2.Text = ""
    End Sub
    ''' <summary>
    ''' Despite the name, True makes the listed fields editable and shows their lookup buttons,
    ''' while False makes them read-only and hides the buttons. The invoice number stays read-only
    ''' in both cases because it comes only from GetAutoNumber.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)

        txtFaktur.Properties.ReadOnly = True
        txtToko.Properties.ReadOnly = Not bLocked
        txtNamaToko.Properties.ReadOnly = Not bLocked
        txtSN.Properties.ReadOnly = Not bLocked
        txtSN.Properties.Buttons(0).Visible = bLocked
        txtGD.Properties.ReadOnly = Not bLocked
        txtGD.Properties.Buttons(0).Visible = bLocked
        dtTgl.Properties.ReadOnly = Not bLocked
        txtNilaiHppPlus.Properties.ReadOnly = Not bLocked
        txtSNTukar.Properties.ReadOnly = Not bLocked
        txtSNTukar.Properties.Buttons(0).Visible = bLocked
        txtNilaiHppMin.Properties.ReadOnly = Not bLocked
        txtKet1.Properties.ReadOnly = Not bLocked
        txtKet2.Properties.ReadOnly = Not bLocked
    End Sub


    ''' <summary>
    ''' Loads the first row matching the invoice number into the form and enables Change and Delete.
    ''' If no row matches, the form is cleared instead.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)

        Try

            sSQL = "SELECT * FROM TSWAPSTOCKSERVICE WHERE NO_FAKTUR='" & SqlText(sKey) & "'"

            Dim dt As New DataSet

            dt = GetDataSet("TSWAPSTOCKSERVICE", sSQL)
            If dt.Tables.Item("TSWAPSTOCKSERVICE").Rows.Count > 0 Then

                txtFaktur.Text = dt.Tables.Item("TSWAPSTOCKSERVICE").Rows(0).Item("NO_FAKTUR").ToString
                txtToko.Text = dt.Tables.Item("TSWAPSTOCKSERVICE").Rows(0).Item("CABANG").ToString
                txtSN.Text = dt.Tables.Item("TSWAPSTOCKSERVICE").Rows(0).Item("SN").ToString
                txtGD.Text = dt.Tables.Item("TSWAPSTOCKSERVICE").Rows(0).Item("GD").ToString
                txtGD2.Text = dt.Tables.Item("TSWAPSTOCKSERVICE").Rows(0).Item("GD2").ToString
                ' A NULL date or numeric column makes this assignment or the CDbl calls below
                ' throw. The Catch then shows the message, leaving the fields before it already
                ' filled.
                dtTgl.DateTime = dt.Tables.Item("TSWAPSTOCKSERVICE").Rows(0).Item("TGL")
                txtPelanggan.Text = dt.Tables.Item("TSWAPSTOCKSERVICE").Rows(0).Item("TERIMA").ToString
                txtHargaJual.Value = CDbl(dt.Tables.Item("TSWAPSTOCKSERVICE").Rows(0).Item("HARGA_JUAL"))
                txtFakturJual.Text = dt.Tables.Item("TSWAPSTOCKSERVICE").Rows(0).Item("FAKTUR_JUAL").ToString
                txtNilaiHppPlus.Value = CDbl(dt.Tables.Item("TSWAPSTOCKSERVICE").Rows(0).Item("HPP_PLUS"))
                txtSNTukar.Text = dt.Tables.Item("TSWAPSTOCKSERVICE").Rows(0).Item("SN2").ToString
                txtNilaiHppMin.Value = CDbl(dt.Tables.Item("TSWAPSTOCKSERVICE").Rows(0).Item("HPP_MIN"))
                txtHPP.Value = CDbl(dt.Tables.Item("TSWAPSTOCKSERVICE").Rows(0).Item("HPP"))
                txtInpos.Text = CDbl(dt.Tables.Item("TSWAPSTOCKSERVICE").Rows(0).Item("INPOS"))
                txtInpos3.Text = CDbl(dt.Tables.Item("TSWAPSTOCKSERVICE").Rows(0).Item("INPOS3"))
                txtKet1.Text = dt.Tables.Item("TSWAPSTOCKSERVICE").Rows(0).Item("KET1").ToString
                txtKet2.Text = dt.Tables.Item("TSWAPSTOCKSERVICE").Rows(0).Item("KET2").ToString
                cmdUbah.Enabled = True
                cmdHapus.Enabled = True

            Else

                Call ClearForm()

            End If


        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Stops at the first failing rule, focuses the offending field and returns False. An exception
    ''' is shown and also yields False, since the function then ends without a Return.
    ''' </summary>
    Private Function DataIsValid() As Boolean

        Try

            If txtSN.Text = "" Then
                MsgBox("IMEI tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtSN.Focus()
                Return False
            End If
            ' IMEI status rules apply only to a new swap; in edit mode cmdUbah_Click has made both
            ' IMEI fields read-only, so they still hold the saved values. The serviced IMEI must
            ' not be own stock (STATUS_SN with MK='M'). It must also have a STATUS_SERVICE row in
            ' one of the listed JFORM stages; otherwise StatusSN is called with the IMEI to report
            ' where it stands.
            If bEdit = False Then
                If bValidFieldValue("STATUS_SN", "SN='" & SqlText(txtSN.Text) & "' AND MK='M'") Then
                    MsgBox("Imei milik sendiri tidak dapat di swap stock", MsgBoxStyle.Information)
                    txtSN.Focus()
                    Return False
                End If

                If Not bValidFieldValue("STATUS_SERVICE", "SN='" & SqlText(txtSN.Text) & "' AND JFORM IN ('S1','S2A','S2B','S2C','S3','S6','S6B')") Then

                    Call StatusSN(txtSN.Text, "", True)
                    txtSN.Focus()
                    Return False
                End If

            End If

            If txtSNTukar.Text = "" Then
                MsgBox("IMEI Tukar tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtSNTukar.Focus()
                Return False
            End If
            If bEdit = False Then
                ' The swap IMEI is the opposite case: it must be own stock, that is, it needs a
                ' STATUS_SN row with MK='M'.
                If Not bValidFieldValue("STATUS_SN", "SN='" & SqlText(txtSNTukar.Text) & "' AND MK='M'") Then
                    Call StatusSN(txtSNTukar.Text, "", True)
                    txtSNTukar.Focus()
                    Return False
                End If
            End If


            If txtGD.Text = "" Then
                MsgBox("Gudang tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtGD.Focus()
                Return False
            End If

            If Not bValidFieldValue("MGUDANG", "KODE='" & SqlText(txtGD.Text) & "'") Then
                MsgBox("Salah pengisian di kolom Gudang.", MsgBoxStyle.Information, "Pesan")
                txtGD.Focus()
                Return False
            End If

            If txtPelanggan.Text = "" Then
                MsgBox("Pelanggan tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtPelanggan.Focus()
                Return False
            End If

            If Not bValidFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan.Text) & "'") Then
                MsgBox("Salah pengisian di kolom Pelanggan.", MsgBoxStyle.Information, "Pesan")
                txtPelanggan.Focus()
                Return False
            End If

            ' The branch is checked only when branches are in use. The value equal to sTokoPusat
            ' is accepted without looking it up in MCABANG.
            If bAdaToko Then
                If txtToko.Text = "" Then
                    MsgBox("Cabang tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                    txtToko.Focus()
                    Return False
                Else
                    If txtToko.Text <> sTokoPusat Then
                        If Not bValidFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'") Then
                            MsgBox("Salah pengisian di kolom cabang.", MsgBoxStyle.Information, "Pesan")
                            txtToko.Focus()
                            Return False
                        End If

                    End If
                End If
            End If

            Return True

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Error")

        End Try
    End Function

    ''' <summary>
    ''' Checks the entry and writes the swap: the serviced IMEI comes into stock at INPOS and the
    ''' swap IMEI leaves at INPOS3, both drawn only for a new swap. Both IMEIs' statuses are then
    ''' recomputed, as a delete does, and the saved swap is shown in browse mode.
    ''' </summary>
    Private Sub SimpanData()
        ' Failing validation exits before setTombol(True), so Save stays enabled, which is how
        ' cmdSimpan_Click tells a stopped save from a finished one.
        If Not DataIsValid() Then Exit Sub
        ' The first dictionary holds the columns written on every save. The lambda supplying INPOS
        ' and INPOS3 is passed as a function, so GetINPOS runs only when Simpan invokes it. When
        ' the branch is hidden, CABANG takes sToko rather than the empty text box.
        ServiceSQL.Simpan("TSWAPSTOCKSERVICE", "NO_FAKTUR", txtFaktur.Text, New Dictionary(Of String, Object) From {
            {"CABANG", If(bAdaToko, txtToko.Text, sToko)}, {"TGL", dtTgl.DateTime}, {"SN", txtSN.Text},
            {"KLP", txtKLP.Text}, {"KODE", txtKODE.Text}, {"NAMA", txtTipeBarang.Text}, {"GD", txtGD.Text},
            {"TERIMA", txtPelanggan.Text}, {"FAKTUR_JUAL", txtFakturJual.Text}, {"HARGA_JUAL", txtHargaJual.Value},
            {"HPP_PLUS", txtNilaiHppPlus.Value}, {"SN2", txtSNTukar.Text}, {"KLP2", txtKLP2.Text}, {"KODE2", txtKODE2.Text},
            {"NAMA2", txtTipeBarangTukar.Text}, {"GD2", txtGD2.Text}, {"FAKTUR_TUKAR", txtFakturTukar.Text},
            {"HPP_MIN", txtNilaiHppMin.Value}, {"HPP", txtHPP.Value}, {"KET1", txtKet1.Text}, {"KET2", txtKet2.Text}},
            Function() New Dictionary(Of String, Object) From {{"INPOS", GetINPOS(txtSN.Text)}, {"INPOS3", GetINPOS(txtSNTukar.Text)}})
        ' Both IMEIs are refreshed, because the swap moves one into stock and the other out.
        For Each sSN As String In {txtSN.Text, txtSNTukar.Text}
            UpdateStatusAkhirSN(sSN)
            UpdateStatusAkhirService(sSN)
        Next
        setTombol(True)
        ' Reloads the saved row so the form shows the stored values, including INPOS and INPOS3,
        ' which the form never computes itself.
        RefreshData(txtFaktur.Text)
    End Sub

    ''' <summary>
    ''' Starts in browse mode. Print stays off until a save succeeds, and the branch label and
    ''' fields appear only when bAdaToko is set.
    ''' </summary>
    Private Sub frmSwapStockService_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmdTambah.Focus()
        call SetIconToolbar()
        Call setTombol(True)
        cmdCetak.Enabled = False

        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        If bAdaToko Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If


    End Sub

    Private Sub frmSwapStockService_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        cmdTambah.Focus()
    End Sub

    ''' <summary>
    ''' Releases the lock on whatever invoice number is showing, whichever mode the form is in.
    ''' </summary>
    Private Sub frmSwapStockService_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        UNLOCKED(eJTrans.HutangDagang, txtFaktur.Text)
    End Sub

    ''' <summary>
    ''' Enter moves focus like Tab. Each function key clicks its button only when that button is
    ''' enabled, so shortcuts follow the same mode rules as the mouse.
    ''' </summary>
    Private Sub frmSwapStockService_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        ElseIf e.KeyCode = Keys.Escape Then
            UNLOCKED(eJTrans.HutangDagang, txtFaktur.Text)
            ' Add is enabled only in browse mode, so Escape closes the form from browse mode and
            ' cancels the entry otherwise.
            If cmdTambah.Enabled Then
                Me.Close()
            Else
                Call setTombol(True)
                ClearForm()
                cmdTambah.Focus()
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
            If cmdCetak.Enabled Then cmdCetak.PerformClick()
        ElseIf e.KeyCode = Keys.F12 Then
            If cmdSimpan.Enabled Then cmdSimpan.PerformClick()
        End If
    End Sub
    Private Sub frmSwapStockService_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
    End Sub
    ''' <summary>
    ''' Permission code TS5 with eTipeProses.Baru gates new entries. The date is set to now before
    ''' GetAutoNumber, because the number is generated from that date.
    ''' </summary>
    Private Sub cmdTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTambah.Click
        If Not cekPermission(iLevelUser, "TS5", eTipeProses.Baru, "") Then
            Exit Sub
        End If
        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdCetak.Enabled = False
        ClearForm()
        bEdit = False
        txtToko.Enabled = True
        dtTgl.DateTime = Now
        txtFaktur.Text = GetAutoNumber(eJTrans.SwapStockService, dtTgl.DateTime, "")
        txtSN.Focus()

    End Sub

    ''' <summary>
    ''' Returns the form to browse mode with empty fields and focus on Add.
    ''' </summary>
    Private Sub cmdBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        setTombol(True)
        ClearForm()
        cmdTambah.Focus()
    End Sub

    Private Sub cmdKeluar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks the TS5 permission, then takes the lock on the invoice number. If the number is
    ''' already locked, the form stays in browse mode.
    ''' </summary>
    Private Sub cmdUbah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUbah.Click
        If Not cekPermission(iLevelUser, "TS5", eTipeProses.Ubah, "") Then
            Exit Sub
        End If
        If Not bFakturLocked(eJTrans.HutangDagang, txtFaktur.Text) Then
            LOCKED(eJTrans.HutangDagang, txtFaktur.Text)
        Else
            Exit Sub
        End If
        setTombol(False)
        bEdit = True
        cmdCetak.Enabled = False
        cmdUbah.Enabled = False
        cmdTabel.Enabled = False

        ' After setTombol(False) makes everything editable, both IMEIs and the warehouse are
        ' locked again. This keeps them matching the saved row, which DataIsValid does not
        ' re-check in edit mode.
        txtSN.Properties.ReadOnly = True
        txtGD.Properties.ReadOnly = True
        txtGD.Properties.Buttons(0).Visible = False
        txtSNTukar.Properties.ReadOnly = True
        txtSN.Focus()
        txtToko.Enabled = False
    End Sub

    Private Sub cmdSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSimpan.Click

        Call SimpanData()
        ' A save that stopped short leaves Save enabled: the form stays in edit mode, keeps its
        ' lock and does not offer printing.
        If cmdSimpan.Enabled Then Exit Sub
        ' Save succeeded, so the edit lock is released and printing becomes available for the
        ' stored invoice.
        UNLOCKED(eJTrans.HutangDagang, txtFaktur.Text)
        cmdTabel.Enabled = True


        cmdCetak.Enabled = True
        cmdCetak.Focus()

    End Sub
End Class
