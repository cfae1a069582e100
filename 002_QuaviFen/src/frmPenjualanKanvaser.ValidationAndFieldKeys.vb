' Validates the header of a canvasser sales invoice and drives keyboard entry across the header
' fields. DataIsValid checks the customer, salesman and branch codes against their master tables.
' It also limits how far the date may go back, using the MSYSTEM setting MUNDUR_TGL, and for
' credit sales (term above zero) it runs two receivables checks that may need a higher user level.
' Enter moves focus from field to field, and F1 or a bad code opens a lookup prompt. The last
' header field (txtToko when bAdaToko, otherwise txtSalesman) calls DataIsValid, then SimpanData
' and RefreshGrid, and focus moves to the grid. The flags bJatuhTempo, bJatuhTempo2 and
' bAuthorized persist between calls, so a receivables check is skipped on later calls once its
' flag is True.
Imports BELREVEX.CELLULAR

Partial Public Class frmPenjualanKanvaser
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns True only when every check passes. The checks run in a fixed order, and the first
    ''' one to fail shows a message, focuses the field at fault and returns False, so only that
    ''' failure is reported. An exception shows its message, and Exit Function then leaves the
    ''' Boolean default of False as the result.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            If txtPelanggan.Text = "" Then
                MsgBox("Pelanggan tidak boleh kosong.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                txtPelanggan.Focus()
                Return False
            ElseIf bValidFieldValue("MPELANGGAN", "KODE='" & Replace(txtPelanggan.Text, "'", "''") & "'") = False Then
                MsgBox("Salah pengisian di kolom Pelanggan.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                txtPelanggan.Focus()
                Return False
            End If
            If txtSalesman.Text = "" Then
                MsgBox("Salesman tidak boleh kosong.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                txtSalesman.Focus()
                Return False
            ElseIf bValidFieldValue("MSALESMAN", "KODE='" & Replace(txtSalesman.Text, "'", "''") & "'") = False Then
                MsgBox("Salah pengisian di kolom Salesman.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                txtSalesman.Focus()
                Return False
            End If
            ' The branch is checked only when bAdaToko is set. The value in sTokoPusat is accepted
            ' without the MCABANG lookup, so it need not exist there.
            If bAdaToko Then
                If txtToko.Text = "" Then
                    MsgBox("Cabang tidak boleh kosong.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                    txtToko.Focus()
                    Return False
                End If
                If txtToko.Text <> sTokoPusat Then
                    If bValidFieldValue("MCABANG", "KODE='" & Replace(txtToko.Text, "'", "''") & "'") = False Then
                        MsgBox("Salah pengisian di kolom toko.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                        txtToko.Focus()
                        Return False
                    End If
                End If
            End If
            ' The comparison with Now includes the time of day, so a date later than the current
            ' moment is rejected.
            If dtTgl.DateTime > Now Then
                MsgBox("Invalid Periode. Tanggal tidak bisa lebih besar dari tanggal hari ini.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                dtTgl.Focus()
                Return False
            End If
            ' MUNDUR_TGL sets the back-dating window. A value of 0 or below means no limit, 1
            ' means no back-dating, and any N above 1 allows N-1 days back. CInt on a value it
            ' cannot convert throws, which ends in the Catch.
            Dim iMundur As Integer = CInt(GetFieldValue("MSYSTEM", "", "MUNDUR_TGL", ""))
            ' Lowering 1 to 0 here also keeps the next block from running, because iMundur is then
            ' no longer above 1.
            If iMundur = 1 Then
                iMundur -= 1
                ' A new invoice is measured against today. An edited one is measured against
                ' TGL_INPUT of the stored invoice in TJUALA, so editing it days later does not
                ' shrink the window.
                If bEdit = False Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Date.Now) > iMundur Then
                        MsgBox("Invalid Periode." & Chr(13) & Chr(10) & "Tanggal tidak bisa mundur dari tanggal hari ini.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                Else
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, CDate(GetFieldValue("TJUALA", "NO_FAKTUR='" & Replace(txtFaktur.Text, "'", "''") & "'", "TGL_INPUT", ""))) > iMundur Then
                        MsgBox("Invalid Periode." & Chr(13) & Chr(10) & "Tanggal tidak bisa mundur dari tanggal input faktur.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                End If
            End If
            ' Worked example: MUNDUR_TGL = 3 gives iMundur 2. A date two days back gives a
            ' difference of 2 and passes. Three days back gives 3, which is rejected with a
            ' message naming H-2.
            If iMundur > 1 Then
                iMundur -= 1
                If bEdit = False Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Date.Now) > iMundur Then
                        MsgBox("Invalid Periode." & Chr(13) & Chr(10) & "Tanggal hanya bisa mundur " & iMundur & "hari (H-" & iMundur & "), dari tanggal hari ini.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                Else
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, CDate(GetFieldValue("TJUALA", "NO_FAKTUR='" & Replace(txtFaktur.Text, "'", "''") & "'", "TGL_INPUT", ""))) > iMundur Then
                        MsgBox("Invalid Periode." & Chr(13) & Chr(10) & "Tanggal hanya bisa mundur " & iMundur & "hari (H-" & iMundur & "), dari tanggal input faktur.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                End If
            End If
            If txtTerm.Value > 0 Then
                ' Once this check is passed or acknowledged, bJatuhTempo is True and later calls
                ' skip both the query and the prompt.
                If bJatuhTempo = False Then
                    ' Overdue check, credit sales only. It lists this customer's invoices that
                    ' still have a balance, meaning NETTO minus the summed payments and discounts
                    ' is above zero. IFNULL turns invoices with no payment rows into 0 paid. The
                    ' due date's day is compared with today's.
                    sSQL = "SELECT T3.TIPE,T3.RELASI,T3.NAMA AS RELASI,T3.BUKTI AS NO_FAKTUR,T3.NETTO,T3.TGL,T3.JTGL,T3.DISC FROM(" & vbCrLf
                    sSQL &= "SELECT T2.TIPE,T2.TOKO,T2.NO_FAKTUR AS BUKTI,T2.REF,T2.TGL,T2.JTGL,T2.PELANGGAN AS RELASI,(SELECT NAMA FROM MPELANGGAN WHERE KODE=T2.PELANGGAN) AS NAMA,T2.NETTO,T2.BAYAR,T2.DISC FROM (" & vbCrLf
                    sSQL &= "SELECT DISTINCT 'Piutang' AS TIPE,A.TOKO,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.DISC,0)) AS DISC FROM TJUALA A LEFT JOIN TPENERIMAANB B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf
                    sSQL &= "GROUP BY A.TOKO,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO " & vbCrLf
                    sSQL &= ") T2" & vbCrLf
                    sSQL &= ") T3" & vbCrLf
                    sSQL &= "WHERE T3.NETTO-(T3.BAYAR+T3.DISC) > 0" & vbCrLf
                    sSQL &= "AND DATE(T3.JTGL)=CURDATE()" & vbCrLf
                    sSQL &= "AND T3.RELASI='" & Replace(txtPelanggan.Text, "'", "''") & "' " & vbCrLf
                    Dim dz As New DataSet
                    dz = GetDataSet("JUAL", sSQL)
                    If dz.Tables("JUAL").Rows.Count > 0 Then
                        ' Each slot becomes True when the user's level equals AUTHORIZED,
                        ' AUTHORIZED2 or AUTHORIZED3 from MSYSTEM, compared in upper case. An
                        ' empty setting leaves its slot False, so it can never match.
                        Dim bAuth(2) As Boolean
                        If GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper <> "" Then
                            bAuth(0) = (iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper)
                        End If
                        If GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper <> "" Then
                            bAuth(1) = (iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper)
                        End If
                        If GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper <> "" Then
                            bAuth(2) = (iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper)
                        End If
                        ' The invoice numbers are joined one per line so the message can list
                        ' them.
                        Dim sFak As String = ""
                        For i As Integer = 0 To dz.Tables("JUAL").Rows.Count - 1
                            sFak &= dz.Tables("JUAL").Rows(i).Item("NO_FAKTUR").ToString & vbCrLf
                        Next
                        ' A user at none of the three levels is stopped unless bAuthorized is
                        ' already True. In that case the authorization is spent (reset to False)
                        ' and the check is marked passed. A user at one of the levels only sees a
                        ' notice and continues. The dialog text names only the AUTHORIZED level.
                        If (bAuth(0) = False And bAuth(1) = False And bAuth(2) = False) Then
                            If bAuthorized = False Then
                                frmAuthorized.lblInfo.Text = txtNamaPelanggan.Text & " masih mempunyai faktur yang sudah jatuh tempo dan belum lunas." & vbCrLf & sFak & vbCrLf & "Masukkan user dengan level " & GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper & " untuk melanjutkan."
                                frmAuthorized.ShowDialog()
                                ' Returning False after the dialog means validation has to be
                                ' triggered again before the authorization can take effect.
                                Return False
                            Else
                                bAuthorized = False
                                bJatuhTempo = True
                            End If
                        Else
                            MsgBox(txtNamaPelanggan.Text & " masih mempunyai faktur yang sudah jatuh tempo dan belum lunas." & vbCrLf & sFak & vbCrLf, MsgBoxStyle.Information, "Message")
                            bJatuhTempo = True
                        End If
                    End If
                End If
            End If
            ' The second receivables check counts this customer's credit invoices (TERM above 0)
            ' that still have a balance, whatever their due date. It compares that count with
            ' MSYSTEM AUTO1, and an AUTO1 of 0 or less turns the check off.
            If txtTerm.Value > 0 Then
                If bJatuhTempo2 = False Then
                    sSQL = "SELECT T3.TIPE,T3.RELASI,T3.NAMA AS RELASI,T3.BUKTI AS NO_FAKTUR,T3.NETTO,T3.TGL,T3.JTGL,T3.TERM,T3.DISC FROM(" & vbCrLf
                    sSQL &= "SELECT T2.TIPE,T2.TOKO,T2.NO_FAKTUR AS BUKTI,T2.REF,T2.TGL,T2.JTGL,T2.TERM,T2.PELANGGAN AS RELASI,(SELECT NAMA FROM MPELANGGAN WHERE KODE=T2.PELANGGAN) AS NAMA,T2.NETTO,T2.BAYAR,T2.DISC FROM (" & vbCrLf
                    sSQL &= "SELECT DISTINCT 'Piutang' AS TIPE,A.TOKO,A.PELANGGAN,A.TGL,A.JTGL,A.TERM,A.NO_FAKTUR,A.REF,A.NETTO,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.DISC,0)) AS DISC FROM TJUALA A LEFT JOIN TPENERIMAANB B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf
                    sSQL &= "GROUP BY A.TOKO,A.PELANGGAN,A.TGL,A.JTGL,A.TERM,A.NO_FAKTUR,A.REF,A.NETTO " & vbCrLf
                    sSQL &= ") T2" & vbCrLf
                    sSQL &= ") T3" & vbCrLf
                    sSQL &= "WHERE T3.NETTO-(T3.BAYAR+T3.DISC)>0 AND T3.TERM>0" & vbCrLf
                    sSQL &= "AND T3.RELASI='" & Replace(txtPelanggan.Text, "'", "''") & "' " & vbCrLf
                    Dim dz As New DataSet
                    dz = GetDataSet("JUAL", sSQL)
                    If dz.Tables("JUAL").Rows.Count > 0 Then
                        If CInt(GetFieldValue("MSYSTEM", "", "AUTO1", "")) > 0 Then
                            ' Example: with AUTO1 = 3, three open credit invoices give 3 >= 3, so
                            ' authorization is needed. Two open invoices would pass.
                            If dz.Tables("JUAL").Rows.Count >= CInt(GetFieldValue("MSYSTEM", "", "AUTO1", "")) Then
                                Dim bAuth(2) As Boolean
                                If GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper <> "" Then
                                    bAuth(0) = (iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper)
                                End If
                                If GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper <> "" Then
                                    bAuth(1) = (iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper)
                                End If
                                If GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper <> "" Then
                                    bAuth(2) = (iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper)
                                End If
                                Dim sFak As String = ""
                                For i As Integer = 0 To dz.Tables("JUAL").Rows.Count - 1
                                    sFak &= dz.Tables("JUAL").Rows(i).Item("NO_FAKTUR").ToString & vbCrLf
                                Next
                                If (bAuth(0) = False And bAuth(1) = False And bAuth(2) = False) Then
                                    ' bAuthorized is shared with the first check. If both checks
                                    ' trigger in one call, the first spends the authorization, so
                                    ' this one finds False and shows its own dialog. On the next
                                    ' call bJatuhTempo skips the first check, and a fresh
                                    ' authorization lets this one pass.
                                    If bAuthorized = False Then
                                        frmAuthorized.lblInfo.Text = txtNamaPelanggan.Text & " tidak bisa order penjualan karena jumlah faktur yang outstanding sudah melebihi batas yang ditentukan." & vbCrLf & sFak & vbCrLf & "Masukkan user dengan level " & GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper & " untuk melanjutkan."
                                        frmAuthorized.ShowDialog()
                                        Return False
                                    Else
                                        bAuthorized = False
                                        bJatuhTempo2 = True
                                    End If
                                Else
                                    MsgBox(txtNamaPelanggan.Text & " tidak bisa order penjualan karena jumlah faktur yang outstanding sudah melebihi batas yang ditentukan." & vbCrLf & sFak & vbCrLf, MsgBoxStyle.Information, "Message")
                                    bJatuhTempo2 = True
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
            Exit Function
        End Try
    End Function
    ''' <summary>
    ''' An enabled cmdSimpan is taken as a sign of unsaved changes, so the user is asked before
    ''' anything is discarded. When it is disabled, the reset runs at once. Both branches do the
    ''' same steps, which should be kept alike.
    ''' </summary>
    Private Sub Batal()
        If cmdSimpan.Enabled Then
            If MsgBox("Data belum tersimpan." & Chr(13) & Chr(10) & "Apakah perubahan data ingin dibatalkan?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                ' txtFaktur.Text is passed to UNLOCKED before ClearForm is called.
                UNLOCKED(eJTrans.FakturPenjualan, txtFaktur.Text)
                LockedControl(False)
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
                cmdPrev.Enabled = True
                cmdNext.Enabled = True
            End If
        Else
            UNLOCKED(eJTrans.FakturPenjualan, txtFaktur.Text)
            LockedControl(False)
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
            cmdPrev.Enabled = True
            cmdNext.Enabled = True
        End If
        ' These lines run even when the user answers No. The refresh timer stops either way.
        Timer1.Enabled = False
        AutoRefresh.Visible = False
    End Sub
    ''' <summary>
    ''' The Enter chain through the header starts here: Faktur, Ref, date, term, customer, salesman,
    ''' then branch when bAdaToko. Escape is not handled in this field.
    ''' </summary>
    Private Sub txtFaktur_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtFaktur.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtRef.Focus()
        End If
    End Sub
    Private Sub txtRef_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtRef.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub
    Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' The prompt's SELECT lists NAMA, KODE, AL1, and sValues(1) lines up with KODE, the
            ' second column. Cancelling leaves the field unchanged.
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            Else
                Exit Sub
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter on an empty branch opens the prompt instead of saving. A filled branch ends
            ' the header: validate, save, reload the grid for this invoice and focus its second
            ' visible column. txtSalesman_KeyDown runs the same sequence when bAdaToko is False,
            ' so the two must stay alike.
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                Else
                    Exit Sub
                End If
            Else
                ' A failed validation leaves focus where DataIsValid put it, and nothing is saved.
                If DataIsValid = False Then
                    Exit Sub
                End If
                SimpanData()
                RefreshGrid(txtFaktur.Text, "")
                GridView1.RefreshData()
                grdGrid.Focus()
                GridView1.FocusedColumn = GridView1.VisibleColumns(1)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub
    Private Sub dtTgl_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dtTgl.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtTerm.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        ElseIf e.KeyCode = Keys.Down Then
            ' Marking Up and Down as handled keeps those keys from reaching the date editor's own
            ' key handling.
            e.Handled = True
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtTerm_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtTerm.GotFocus
        ' The due date is recomputed only when this field gains focus, from the date and term at
        ' that moment. For example, 10 March with term 14 gives 24 March.
        dtJTGL.DateTime = dtTgl.DateTime.AddDays(txtTerm.Value)
    End Sub
    Private Sub txtTerm_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtTerm.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPelanggan.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub
    Private Sub txtPelanggan_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtPelanggan.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter with an empty or unknown code opens the prompt. Picking a customer also fills
            ' the salesman and term from that customer's MPELANGGAN row. Focus stays here, so a
            ' second Enter is needed to move on.
            If txtPelanggan.Text = "" Or bValidFieldValue("MPELANGGAN", "KODE='" & Replace(txtPelanggan.Text, "'", "''") & "'") = False Then
                If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.PELANGGAN, eJTrans.Master, "", "") Then
                    txtPelanggan.Text = sValues(1)
                    txtSalesman.Text = GetFieldValue("MPELANGGAN", "KODE='" & Replace(txtPelanggan.Text, "'", "''") & "'", "SALESMAN", "").ToString
                    txtTerm.Value = CInt(GetFieldValue("MPELANGGAN", "KODE='" & Replace(txtPelanggan.Text, "'", "''") & "'", "TERM", ""))
                Else
                    Exit Sub
                End If
            Else
                ' A valid code hides GroupControl2. If the code matches MSYSTEM KODE_UMUM,
                ' ignoring case, panelPelangganUmum is shown with the customer name as its caption
                ' and focus goes to txtNamaUmum. Any other code goes on to the salesman field.
                GroupControl2.Visible = False
                If txtPelanggan.Text.ToUpper = GetFieldValue("MSYSTEM", "", "KODE_UMUM", "").ToString.ToUpper Then
                    panelPelangganUmum.Visible = True
                    panelPelangganUmum.Text = txtNamaPelanggan.Text
                    txtNamaUmum.Focus()
                Else
                    txtSalesman.Focus()
                End If
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 always opens the prompt, even over a valid code, and fills the salesman and term
            ' the same way Enter does.
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.PELANGGAN, eJTrans.Master, "", "") Then
                txtPelanggan.Text = sValues(1)
                txtSalesman.Text = GetFieldValue("MPELANGGAN", "KODE='" & Replace(txtPelanggan.Text, "'", "''") & "'", "SALESMAN", "").ToString
                txtTerm.Value = CInt(GetFieldValue("MPELANGGAN", "KODE='" & Replace(txtPelanggan.Text, "'", "''") & "'", "TERM", ""))
            Else
                Exit Sub
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub
    Private Sub txtSalesman_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtSalesman.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' This follows the customer field's pattern: an empty or unknown code opens the
            ' prompt. A valid code goes on to the branch when bAdaToko, and otherwise ends the
            ' header with the validate-and-save sequence.
            If txtSalesman.Text = "" Or bValidFieldValue("MSALESMAN", "KODE='" & Replace(txtSalesman.Text, "'", "''") & "'") = False Then
                If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE FROM MSALESMAN", "MSALESMAN", New String() {"Nama", "Kode"}, False, {"NAMA"}, {250, 100}, {True, True}, enumMaster.SALESMAN, eJTrans.Master, "", "") Then
                    txtSalesman.Text = sValues(1)
                Else
                    Exit Sub
                End If
            Else
                If bAdaToko Then
                    txtToko.Focus()
                Else
                    If DataIsValid = False Then
                        Exit Sub
                    End If
                    SimpanData()
                    RefreshGrid(txtFaktur.Text, "")
                    GridView1.RefreshData()
                    grdGrid.Focus()
                    GridView1.FocusedColumn = GridView1.VisibleColumns(1)
                End If
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE FROM MSALESMAN", "MSALESMAN", New String() {"Nama", "Kode"}, False, {"NAMA"}, {250, 100}, {True, True}, enumMaster.SALESMAN, eJTrans.Master, "", "") Then
                txtSalesman.Text = sValues(1)
            Else
                Exit Sub
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub
    Private Sub dtTgl2_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dtTgl2.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Like dtTgl, Enter on dtTgl2 goes to txtTerm, but Up and Down are not suppressed
            ' here.
            txtTerm.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub
    Private Sub txtDisc_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtDisc.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves from the discount field to txtOngkos, and Escape resets the form like
            ' the header fields.
            txtOngkos.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub
End Class
