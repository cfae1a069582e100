' Loads, checks and saves one document whose header lives in TGANTIRETURA and whose lines live in
' TGANTIRETURB, and drives the keyboard flow of the form's header fields. RefreshData fills the
' controls from a header row and then calls RefreshGrid to load the lines into an editable table.
' SimpanData writes the controls back, and HitungTotal recomputes the net amount from the saved
' lines before saving. DataIsValid gates the save on the branch field's Enter key, and Batal
' leaves edit mode. Most queries pass through GetDataSetParam or bAdaData, and several methods
' reuse the shared sSQL field.
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient

Partial Public Class frmGantiRetur
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Procedure"

    Private Function GetDataSetParam(ByVal sTable As String, ByVal sQuery As String, ByVal ParamArray oNilai() As Object) As DataSet
        Dim rs As New DataSet
        Dim da As New MySqlDataAdapter(sQuery, CN)
        For i As Integer = 0 To oNilai.Length - 1
            da.SelectCommand.Parameters.AddWithValue("@P" & i, oNilai(i))
        Next
        da.Fill(rs, sTable)
        Return rs
    End Function

    Private Function bAdaData(ByVal sTable As String, ByVal sWhere As String, ByVal ParamArray oNilai() As Object) As Boolean
        Return GetDataSetParam(sTable, "SELECT 1 FROM " & sTable & " WHERE " & sWhere & " LIMIT 1", oNilai).Tables(sTable).Rows.Count > 0
    End Function

    ''' <summary>
    ''' Shows the header whose NO_FAKTUR equals sKey, or clears the form when no row matches. Any
    ''' exception is shown in a message box instead of being raised.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Try
            sSQL = "SELECT * FROM TGANTIRETURA WHERE NO_FAKTUR=@P0"
            Dim rs As New DataSet
            rs = GetDataSetParam("TGANTIRETURA", sSQL, sKey)
            If rs.Tables("TGANTIRETURA").Rows.Count > 0 Then
                txtFaktur.Text = rs.Tables("TGANTIRETURA").Rows(0).Item("NO_FAKTUR").ToString
                txtRef.Text = rs.Tables("TGANTIRETURA").Rows(0).Item("REF").ToString
                txtToko.Text = rs.Tables("TGANTIRETURA").Rows(0).Item("CABANG").ToString
                dtTgl.DateTime = rs.Tables("TGANTIRETURA").Rows(0).Item("TGL")
                dtTgl2.DateTime = rs.Tables("TGANTIRETURA").Rows(0).Item("TGL2")
                txtTerm.Value = CInt(rs.Tables("TGANTIRETURA").Rows(0).Item("TERM"))
                dtJTGL.DateTime = rs.Tables("TGANTIRETURA").Rows(0).Item("JTGL")
                txtPelanggan.Text = rs.Tables("TGANTIRETURA").Rows(0).Item("PELANGGAN").ToString
                txtSalesman.Text = rs.Tables("TGANTIRETURA").Rows(0).Item("SALESMAN").ToString
                txtKet.Text = rs.Tables("TGANTIRETURA").Rows(0).Item("KET").ToString
                ' DISC holds the amount; the percent is that amount over the lines' total.
                Dim dTotal As Double = TotalBarang()
                ' Example: a DISC of 50,000 over a TotalBarang of 500,000 shows 10. A zero total
                ' shows 0 instead of dividing by zero.
                txtDiscPersen.Value = If(dTotal <> 0, CDec(CDbl(rs.Tables("TGANTIRETURA").Rows(0).Item("DISC")) / dTotal * 100), 0)
                txtDisc.Value = CDbl(rs.Tables("TGANTIRETURA").Rows(0).Item("DISC"))
                txtOngkos.Value = CDbl(rs.Tables("TGANTIRETURA").Rows(0).Item("ONGKOS"))
                txtPpnPersen.Value = CDbl(rs.Tables("TGANTIRETURA").Rows(0).Item("PPN"))
                txtPpn.Value = CDbl(rs.Tables("TGANTIRETURA").Rows(0).Item("NILAI_PPN"))
                txtLain2.Value = CDbl(rs.Tables("TGANTIRETURA").Rows(0).Item("LAIN2"))
                txtNetto.Value = CDbl(rs.Tables("TGANTIRETURA").Rows(0).Item("NETTO"))
                lblCetak.Text = rs.Tables("TGANTIRETURA").Rows(0).Item("ICETAK").ToString

                ' The walk-in name, address and phone fields are filled only when the customer
                ' code matches the KODE_UMUM system value, compared case-insensitively. Every "- "
                ' is removed from the stored name.
                If txtPelanggan.Text.ToUpper = GetFieldValue("MSYSTEM", "", "KODE_UMUM", "").ToString.ToUpper Then
                    txtNamaUmum.Text = rs.Tables("TGANTIRETURA").Rows(0).Item("NAMA_UMUM").ToString.Replace("- ", "")
                    txtAL1Umum.Text = rs.Tables("TGANTIRETURA").Rows(0).Item("AL1_UMUM").ToString
                    txtAL2Umum.Text = rs.Tables("TGANTIRETURA").Rows(0).Item("AL2_UMUM").ToString
                    txtTelpUmum.Text = rs.Tables("TGANTIRETURA").Rows(0).Item("TELP_UMUM").ToString
                End If

                ' lblLocked shows the boolean that LockTransaksi returns for this document number
                ' and date.
                If ModuleProject.LockTransaksi(16, txtFaktur.Text, dtTgl.DateTime, False, True) Then
                    lblLocked.Visible = True
                Else
                    lblLocked.Visible = False
                End If
                RefreshGrid(txtFaktur.Text)
                cmdUbah.Enabled = True
                cmdHapus.Enabled = True
                ' The branch attributes are read from the stored CABANG column, not from the text
                ' box.
                GetAttributToko(rs.Tables("TGANTIRETURA").Rows(0).Item("CABANG").ToString)
            Else
                ClearForm()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Fills the warehouse lookup used in the grid. Warehouses whose TIPE is '1' are left out, and
    ''' a NULL TIPE counts as '0'.
    ''' </summary>
    Private Sub SetLookUpGD()
        Try
            sSQL = "SELECT KODE AS GD,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
            ' The filters apply only to users other than ADMINISTRATOR, compared
            ' case-insensitively. On a single-branch setup the list is limited to the user's
            ' MLOGIN_GD warehouses when the MLOGIN_GD setting is "0" and the user has no GD='SG'
            ' row. On a multi-branch setup it is limited to branch sToko when bAdaToko is false.
            If sUserName.ToUpper <> "ADMINISTRATOR" Then
                If Not bMultiCabang Then
                    If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                        If Not bAdaData("MLOGIN_GD", "GD='SG' AND UID=@P0", sUserName) Then
                            sSQL = "" & sSQL & "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID=@UID)"
                        End If
                    End If
                Else
                    If Not bAdaToko Then
                        sSQL = "" & sSQL & "AND CABANG=@CABANG "
                    End If
                End If
            End If

            Dim rs As New DataSet
            Dim da As New MySqlDataAdapter(sSQL, CN)
            ' Both parameters are always added, whichever filter was actually appended to sSQL.
            da.SelectCommand.Parameters.AddWithValue("@UID", sUserName)
            da.SelectCommand.Parameters.AddWithValue("@CABANG", sToko)
            da.Fill(rs, "GD")
            Dim bs As New BindingSource(rs, "GD")
            With repLookGD
                .Columns.Clear()
                .DataSource = bs
                ' The lookup shows and stores the warehouse code. Autocomplete searches the first
                ' column, the code.
                .DisplayMember = "GD"
                .ValueMember = "GD"
                .PopupWidth = 450
                With .Columns
                    .Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("GD", 53, "Gud."))
                    .Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NAMA", 350, "Nama"))
                End With
                .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .AutoSearchColumnIndex = 0
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Does nothing until the header has been saved. Otherwise net = sum of line TOTAL − DISC +
    ''' ONGKOS + PPN amount + LAIN2, and the header is then saved. Example: 1,000,000 − 50,000 +
    ''' 10,000 + 95,000 + 0 = 1,055,000. IFNULL makes a document with no lines add up to 0.
    ''' </summary>
    Sub HitungTotal()
        If bAdaData("TGANTIRETURA", "NO_FAKTUR=@P0", txtFaktur.Text) = False Then Exit Sub
        Dim dTotal As Double

        Dim rs As New DataSet
        rs = GetDataSetParam("TGANTIRETURB", "SELECT IFNULL(SUM(TOTAL),0) AS TOTAL FROM TGANTIRETURB WHERE NO_FAKTUR=@P0", txtFaktur.Text)
        dTotal = CDbl(rs.Tables("TGANTIRETURB").Rows(0).Item("TOTAL"))
        txtNetto.Value = dTotal - CDbl(txtDisc.Value) + CDbl(txtOngkos.Value + txtPpn.Value + txtLain2.Value)
        SimpanData()
    End Sub

    ''' <summary>
    ''' Writes the header: a new document gets JFORM 1 (the one the table prompt lists), its user
    ''' and input time; a saved one its editing user and time.
    ''' </summary>
    Private Sub SimpanData()
        ' The header is keyed on NO_FAKTUR. CABANG takes the typed branch only when bAdaToko is
        ' set; otherwise it takes the session branch sToko.
        ServiceSQL.Simpan("TGANTIRETURA", "NO_FAKTUR", txtFaktur.Text, New Dictionary(Of String, Object) From {
            {"CABANG", If(bAdaToko, txtToko.Text, sToko)}, {"REF", txtRef.Text}, {"TGL", dtTgl.DateTime},
            {"TGL2", dtTgl2.DateTime}, {"TERM", txtTerm.Value}, {"JTGL", dtJTGL.DateTime},
            {"PELANGGAN", txtPelanggan.Text}, {"SALESMAN", txtSalesman.Text}, {"KET", txtKet.Text},
            {"DISC", txtDisc.Value}, {"ONGKOS", txtOngkos.Value}, {"PPN", txtPpnPersen.Value}, {"NILAI_PPN", txtPpn.Value},
            {"LAIN2", txtLain2.Value}, {"NETTO", txtNetto.Value}, {"NAMA_UMUM", txtNamaUmum.Text},
            {"AL1_UMUM", txtAL1Umum.Text}, {"AL2_UMUM", txtAL2Umum.Text}, {"TELP_UMUM", txtTelpUmum.Text}},
            Function() New Dictionary(Of String, Object) From {{"JFORM", "1"}, {"USER_NAME", sUserName}, {"TGL_INPUT", Now}},
            New Dictionary(Of String, Object) From {{"USER_EDIT", sUserName}, {"TGL_EDIT", Now}})
    End Sub

    ''' <summary>
    ''' sSearch is spliced in verbatim after the document filter, so callers pass a fragment that
    ''' starts with a connector such as AND. Rows come back ordered by RECNUM.
    ''' </summary>
    Public Sub RefreshGrid(ByVal sKey As String, Optional ByVal sSearch As String = "")
        Try
            daTrading = New MySqlDataAdapter("SELECT * FROM TGANTIRETURB " & _
                                              "WHERE NO_FAKTUR=@NO_FAKTUR " & sSearch & " " & _
                                              "ORDER BY RECNUM", CN)
            daTrading.SelectCommand.Parameters.AddWithValue("@NO_FAKTUR", sKey)
            ' The command builder derives insert, update and delete commands from this SELECT, so
            ' edits made to dtTrading can be written back through daTrading.
            cbTrading = New MySqlCommandBuilder(daTrading)
            dtTrading = New DataTable
            daTrading.Fill(dtTrading)
            grdGrid.DataSource = dtTrading
            ' Focus is restored to the row index kept in iLastRow. The serial-number grid follows
            ' that row's RECNUM. When no row is focused the lookup throws, and the serial grid is
            ' loaded with "" instead.
            GridView1.FocusedRowHandle = iLastRow
            Try
                RefreshGridSN(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString)
            Catch ex As Exception
                RefreshGridSN("")
            End Try
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Builds SQL for one customer's open receivables. The sources are opening balances, the
    ''' documents in TGANTIRETURA, sales returns as negative amounts, and refund price differences
    ''' as negative amounts. Settlements come from TPENERIMAANB (BAYAR + DISC) or from TNOTAKREDITB
    ''' (DK). With bTotalPiutang the query returns a single SISA sum; otherwise it returns one row
    ''' per document. The text is also left in sSQL.
    ''' </summary>
    Private Function QueryPiutang(Optional ByVal bTotalPiutang As Boolean = False) As String
        If bTotalPiutang = False Then
            sSQL = "SELECT T3.TIPE,T3.NAMA AS RELASI,T3.BUKTI AS NO_FAKTUR,T3.NETTO,(T3.BAYAR + T3.DISC) AS BAYAR,T3.TGL,T3.JTGL,(T3.NETTO-(T3.BAYAR+T3.DISC)) AS SISA FROM(" & vbCrLf
        Else
            sSQL = "SELECT IFNULL(SUM(T3.NETTO-(T3.BAYAR+T3.DISC)),0) AS SISA FROM(" & vbCrLf
        End If
        sSQL = sSQL & "SELECT T2.TIPE,T2.CABANG,T2.NO_FAKTUR AS BUKTI,T2.REF,T2.TGL,T2.JTGL,T2.PELANGGAN AS RELASI,(SELECT NAMA FROM MPELANGGAN WHERE KODE=T2.PELANGGAN) AS NAMA,T2.NETTO,T2.BAYAR,T2.DISC FROM (" & vbCrLf
        sSQL = sSQL & "SELECT DISTINCT 'Piutang' AS TIPE,A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.SALDO AS NETTO,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.DISC,0)) AS DISC FROM TPIUTANGDAGANGAWAL A LEFT JOIN TPENERIMAANB B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf
        sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.SALDO" & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf
        ' "-- WHERE A.TERM>0" is a SQL line comment that ends at the vbCrLf, so it adds no filter
        ' on term.
        sSQL = sSQL & "SELECT DISTINCT 'Piutang' AS TIPE,A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.DISC,0)) AS DISC FROM TGANTIRETURA A LEFT JOIN TPENERIMAANB B ON A.NO_FAKTUR=B.NO_FAKTUR -- WHERE A.TERM>0 " & vbCrLf
        sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO " & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf
        sSQL = sSQL & "SELECT DISTINCT 'Piutang' AS TIPE,A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,(-1 * A.NETTO) AS NETTO,SUM(IFNULL(B.DK,0)) AS BAYAR,0 AS DISC FROM TRETURJUALA A LEFT JOIN TNOTAKREDITB B ON A.NO_FAKTUR=B.NO_FAKTUR -- WHERE A.TERM>0 " & vbCrLf
        sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO " & vbCrLf

        sSQL = sSQL & "UNION ALL" & vbCrLf
        sSQL = sSQL & "Select DISTINCT 'Piutang' AS TIPE,A.CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.NO_NOTA AS NO_FAKTUR,A.REF,(-1 * (C.HARGA_LAMA-C.HARGA)) AS NETTO,SUM(IFNULL(B.DK,0)) AS BAYAR,0 AS DISC FROM TREFUNDJUALA A LEFT JOIN TREFUNDJUALB C ON A.NO_NOTA=C.NO_NOTA LEFT JOIN TNOTAKREDITB B ON A.NO_NOTA=B.NO_FAKTUR" & vbCrLf
        sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.NO_NOTA,A.REF,C.HARGA_LAMA,C.HARGA" & vbCrLf

        sSQL = sSQL & ") T2" & vbCrLf
        sSQL = sSQL & ") T3" & vbCrLf
        ' Keeps only documents not fully settled. Example: NETTO 1,000,000 with BAYAR 600,000 and
        ' DISC 50,000 passes because 650,000 < 1,000,000, and its SISA is 350,000.
        sSQL = sSQL & "WHERE T3.BAYAR+T3.DISC<T3.NETTO" & vbCrLf
        ' T3.RELASI still holds the customer code from T2; the outer list renames NAMA to RELASI
        ' only in its output. The code is escaped because it is inlined into the query rather than
        ' bound.
        sSQL = sSQL & "AND T3.RELASI='" & MySqlHelper.EscapeString(txtPelanggan.Text) & "' " & vbCrLf

        If Not bTotalPiutang Then
            sSQL = sSQL & "ORDER BY T3.TGL DESC" & vbCrLf
        End If

        Return sSQL
    End Function

    Private Sub ShowPopUpPiutang()
        Try
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order, and the first failure shows a message, focuses the field and
    ''' returns False. If an exception is caught, the message is shown and the function ends without
    ''' a Return, so it yields the default False.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            ' In trial mode, saving is refused once the table already holds more than 1500
            ' headers.
            If bTrial Then
                sSQL = "SELECT COUNT(NO_FAKTUR) AS JUMLAH FROM TGANTIRETURA"
                Dim rs As New DataSet
                rs = GetDataSet("TGANTIRETURA", sSQL)
                If CDbl(rs.Tables("TGANTIRETURA").Rows(0).Item("JUMLAH")) > 1500 Then
                    MsgBox("Ini adalah program trial. Semua transaksi hanya dibatasi sampai 1500 transaksi saja.")
                    Return False
                End If
            End If

            If txtPelanggan.Text = "" Then
                MsgBox("Pelanggan tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtPelanggan.Focus()
                Return False
            End If

            If Not bAdaData("MPELANGGAN", "KODE=@P0", txtPelanggan.Text) Then
                MsgBox("Salah pengisian di kolom Pelanggan.", MsgBoxStyle.Information, "Pesan")
                txtPelanggan.Focus()
                Return False
            End If

            If txtSalesman.Text = "" Then
                MsgBox("Salesman tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtSalesman.Focus()
                Return False
            End If


            ' The salesman is checked twice: first that the code exists, then that it has AKTIF=1.
            ' Both failures show the same message.
            If Not bAdaData("MSALESMAN", "KODE=@P0", txtSalesman.Text) Then
                MsgBox("Salah pengisian di kolom Salesman.", MsgBoxStyle.Information, "Pesan")
                txtSalesman.Focus()
                Return False
            End If

            If Not bAdaData("MSALESMAN", "KODE=@P0 AND AKTIF=1", txtSalesman.Text) Then
                MsgBox("Salah pengisian di kolom Salesman.", MsgBoxStyle.Information, "Pesan")
                txtSalesman.Focus()
                Return False
            End If

            If bAdaToko Then
                If txtToko.Text = "" Then
                    MsgBox("Cabang tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                    txtToko.Focus()
                    Return False
                Else
                    ' A branch equal to sTokoPusat is accepted without a lookup in MCABANG.
                    If txtToko.Text <> sTokoPusat Then
                        If Not bAdaData("MCABANG", "KODE=@P0", txtToko.Text) Then
                            MsgBox("Salah pengisian di kolom toko.", MsgBoxStyle.Information, "Pesan")
                            txtToko.Focus()
                            Return False
                        End If
                    End If
                End If
            End If

            If dtTgl.DateTime > Now Then
                MsgBox("Invalid Periode. Tanggal tidak bisa lebih besar dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                dtTgl.Focus()
                Return False
            End If
            ' MUNDUR_TGL sets how far back the date may go; each branch below works with the value
            ' minus 1. A value of 1 allows no back-dating. A value of 3 allows a difference of up
            ' to 2 days, and 3 days fails. A value of 0 or below skips the check. When bEdit is
            ' set, the date is measured against the stored TGL_INPUT instead of the current time.
            Dim iLimit As Integer = CInt(GetFieldValue("MSYSTEM", "", "MUNDUR_TGL", ""))
            If iLimit = 1 Then
                iLimit -= 1
                If Not bEdit Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, DateTime.Now) > iLimit Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                Else
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, CDate(GetDataSetParam("TGANTIRETURA", "SELECT TGL_INPUT FROM TGANTIRETURA WHERE NO_FAKTUR=@P0", txtFaktur.Text).Tables("TGANTIRETURA").Rows(0).Item("TGL_INPUT"))) > iLimit Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                End If
            End If

            ' This branch is reached only for values above 1, because a value of 1 has already
            ' dropped to 0 at this point.
            If iLimit > 1 Then
                iLimit -= 1
                If Not bEdit Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, DateTime.Now) > iLimit Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & iLimit & "hari (H-" & iLimit & "), dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                Else
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, CDate(GetDataSetParam("TGANTIRETURA", "SELECT TGL_INPUT FROM TGANTIRETURA WHERE NO_FAKTUR=@P0", txtFaktur.Text).Tables("TGANTIRETURA").Rows(0).Item("TGL_INPUT"))) > iLimit Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & iLimit & "hari (H-" & iLimit & "), dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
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
    ''' When cmdSimpan is enabled, the user must confirm, and CekQtyNol must pass before the
    ''' document is unlocked and the form reset. Without cmdSimpan enabled, the reset happens at
    ''' once.
    ''' </summary>
    Private Sub Batal()
        If cmdSimpan.Enabled Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah perubahan data ingin dibatalkan?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Perhatian") = MsgBoxResult.Yes Then
                If Not CekQtyNol() Then Exit Sub
                UNLOCKED(eJTrans.GantiRetur, txtFaktur.Text)
                LockedControl(False)
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
                cmdPrev.Enabled = True
                cmdNext.Enabled = True
            End If
        Else
            UNLOCKED(eJTrans.GantiRetur, txtFaktur.Text)
            LockedControl(False)
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
            cmdPrev.Enabled = True
            cmdNext.Enabled = True
        End If

        ' The timer and AutoRefresh are turned off even when the user answers No or CekQtyNol
        ' blocks the reset.
        Timer1.Enabled = False
        AutoRefresh.Visible = False
    End Sub

#End Region

#Region "Event"
    ''' <summary>
    ''' Enter moves through the header in this order: invoice, reference, date, customer. Escape in
    ''' the later fields calls Batal.
    ''' </summary>
    Private Sub txtFaktur_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur.KeyDown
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

    ''' <summary>
    ''' F1 opens the branch prompt, or Enter does when the field is empty. sValues(1) is KODE
    ''' because the prompt's SELECT lists NAMA, KODE, AL1.
    ''' </summary>
    Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                                  {"Nama", "Kode", "Alamat"}, False, _
                                  {"NAMA"}, {200, 100, 200}, {True, True, True}, _
                                  enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                                  {"Nama", "Kode", "Alamat"}, False, _
                                  {"NAMA"}, {200, 100, 200}, {True, True, True}, _
                                  enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                ' Enter on a filled branch is where the header is validated and saved. The lines
                ' are then reloaded and focus moves to the grid's second visible column.
                If Not DataIsValid() Then Exit Sub
                SimpanData()

                RefreshGrid(txtFaktur.Text)
                GridView1.RefreshData()

                grdGrid.Focus()
                GridView1.FocusedColumn = GridView1.VisibleColumns(1)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub dtTgl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPelanggan.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        ElseIf e.KeyCode = Keys.Down Then
            e.Handled = True
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtTerm_GotFocus(sender As Object, e As EventArgs) Handles txtTerm.GotFocus
        ' The due date is recomputed on entry as the document date plus TERM days. For example,
        ' TERM 30 gives a due date 30 days after dtTgl.
        dtJTGL.DateTime = dtTgl.DateTime.AddDays(CDbl(txtTerm.Value))
    End Sub

    Private Sub txtTerm_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTerm.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPelanggan.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

#End Region


End Class
