' Header entry and checks for a document keyed by NO_FAKTUR, whose header is in TTERIMARETURA and
' whose detail rows are in TTERIMARETURB. Key handlers move focus through the header fields.
' Pressing Enter on the last header field (branch when bAdaToko is set, otherwise supplier) runs
' DataIsValid, then SimpanData, then RefreshGrid. Batal and FormClosing both call CekQtyNol before
' UNLOCKED releases the document lock. Several methods build their queries in the shared sSQL
' string and overwrite it, so its value cannot be relied on after one of them runs.
#Region "Imports"

Imports MySql.Data.MySqlClient
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting.BarCode
Imports DevExpress.XtraGrid.Columns
Imports QuaviFen.ModuleProject

#End Region

Partial Public Class frmTerimaRetur
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Procedure"

    ''' <summary>
    ''' Fills the warehouse lookup with warehouses whose TIPE is not '1' (a NULL TIPE counts as '0',
    ''' so it is included). ADMINISTRATOR sees every warehouse. In single-branch mode, when
    ''' MSYSTEM.MLOGIN_GD is "0" and the user has no GD='SG' row in MLOGIN_GD, the list is limited
    ''' to the user's own MLOGIN_GD rows. In multi-branch mode without bAdaToko it is limited to the
    ''' CABANG equal to sToko.
    ''' </summary>
    Private Sub SetLookUpGD()
        Try
            ' The base query ends with a space because each filter appended below starts directly
            ' with "AND".
            sSQL = "SELECT KODE AS GD,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
            If sUserName.ToUpper <> "ADMINISTRATOR" Then
                If Not bMultiCabang Then
                    If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                        If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & MySqlHelper.EscapeString(ModulGlobal.sUserName) & "'") Then
                            sSQL &= "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & MySqlHelper.EscapeString(sUserName) & "')"
                        End If
                    End If
                Else
                    If Not bAdaToko Then sSQL &= "AND CABANG='" & MySqlHelper.EscapeString(sToko) & "' "
                End If
            End If

            Dim ds As New DataSet
            Dim da As New MySqlDataAdapter(sSQL, CN)
            da.Fill(ds, "GD")
            Dim bs As New BindingSource(ds, "GD")
            With repLookGD
                ' Columns are cleared first so that calling this again does not add duplicate
                ' lookup columns.
                .Columns.Clear()
                .DataSource = bs
                .DisplayMember = "GD"
                .ValueMember = "GD"
                .PopupWidth = 450
                With .Columns
                    .Add(New LookUpColumnInfo("GD", 52, "Gud."))
                    .Add(New LookUpColumnInfo("NAMA", 350, "Nama"))

                End With
                ' Typing autocompletes against column 0, the GD code, which is also the stored
                ' value.
                .SearchMode = SearchMode.AutoComplete
                .AutoSearchColumnIndex = 0
            End With


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Does nothing until the header row exists. Netto is the sum of detail TOTAL minus the
    ''' discount, plus freight, tax and other costs. IFNULL makes the sum 0 when there are no detail
    ''' rows. Example: 1,000,000 − 50,000 + (20,000 + 95,000 + 5,000) = 1,070,000.
    ''' </summary>
    Public Sub HitungTotal()
        If Not bValidFieldValue("TTERIMARETURA", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'") Then Exit Sub
        Dim ds As New DataSet
        ds = GetDataSet("TTERIMARETURB", "SELECT IFNULL(SUM(TOTAL),0) AS TOTAL FROM TTERIMARETURB WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'")
        Dim dJual As Double = ds.Tables("TTERIMARETURB").Rows(0)("TOTAL")
        txtNetto.Value = dJual - txtDisc.Value + (txtOngkos.Value + txtPpn.Value + txtLain2.Value)

    End Sub

    ''' <summary>
    ''' Only the key is passed as a parameter; sSearch is inserted as raw SQL between the WHERE and
    ''' the ORDER BY, so it must be a complete fragment such as "AND ...". The command builder
    ''' derives update commands for daTrading, so edits to dtTrading in the grid can be written back
    ''' through that adapter.
    ''' </summary>
    Public Sub RefreshGrid(ByVal sKey As String, Optional ByVal sSearch As String = "")
        Try
            daTrading = New MySqlDataAdapter("SELECT * FROM TTERIMARETURB WHERE NO_FAKTUR=@NO_FAKTUR " & sSearch & " ORDER BY RECNUM", CN)
            daTrading.SelectCommand.Parameters.AddWithValue("@NO_FAKTUR", sKey)
            cbTrading = New MySqlCommandBuilder(daTrading)

            dtTrading = New DataTable
            daTrading.Fill(dtTrading)
            grdGrid.DataSource = dtTrading
            ' Focus returns to iLastRow. If that row has no RECNUM, ToString throws and the inner
            ' Catch loads the serial-number grid with an empty key.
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
    ''' Builds, in sSQL, the open-balance query for the supplier in txtSupp. T1 unions four sources:
    ''' opening balances (SALDO), TTERIMARETURA headers with payments from TPEMBAYARANB, TRETURBELIA
    ''' with negated netto and debit notes, and TREFUNDBELIA with the negated price difference. With
    ''' bTotalHutang it returns one row holding the summed SISA instead of the detail list.
    ''' </summary>
    Private Function QueryPiutang(Optional ByVal bTotalHutang As Boolean = False) As String
        If Not bTotalHutang Then
            ' SISA is NETTO minus payments and discount. Example: NETTO 500,000, BAYAR 200,000,
            ' DISC 10,000 gives BAYAR 210,000 and SISA 290,000.
            sSQL = "SELECT T3.TIPE,T3.NAMA AS RELASI,T3.BUKTI AS NO_FAKTUR,T3.NETTO,(T3.BAYAR + T3.DISC) AS BAYAR,T3.TGL,T3.JTGL,(T3.NETTO-(T3.BAYAR+T3.DISC)) AS SISA FROM(" & vbCrLf
        Else
            sSQL = "SELECT IFNULL(SUM(T3.NETTO-(T3.BAYAR+T3.DISC)),0) AS SISA FROM(" & vbCrLf
        End If

        sSQL &= "SELECT T1.TIPE,T1.CABANG,T1.NO_FAKTUR AS BUKTI,T1.REF,T1.TGL,T1.JTGL,T1.SUPP AS RELASI,(SELECT NAMA FROM MSUPPLIER WHERE KODE=T1.SUPP) AS NAMA,T1.NETTO,T1.BAYAR,T1.DISC FROM (" & vbCrLf
        sSQL &= "Select DISTINCT 'Hutang' AS TIPE,A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.SALDO AS NETTO,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.DISC,0)) AS DISC FROM THUTANGDAGANGAWAL A LEFT JOIN TPEMBAYARANB B ON A.NO_FAKTUR=B.NO_FAKTUR AND A.SUPP=B.SUPP " & vbCrLf
        sSQL &= "GROUP BY A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.SALDO" & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        ' The "-- WHERE" text is a SQL line comment. The vbCrLf ending each fragment is what stops
        ' it from hiding the GROUP BY that follows.
        sSQL &= "Select DISTINCT 'Hutang' AS TIPE,A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.DISC,0)) AS DISC FROM TTERIMARETURA A LEFT JOIN TPEMBAYARANB B ON A.NO_FAKTUR=B.NO_FAKTUR -- WHERE A.TERM>0" & vbCrLf
        sSQL &= "GROUP BY A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "SELECT DISTINCT 'Hutang' AS TIPE,A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,(-1 * A.NETTO) AS NETTO,SUM(IFNULL(B.DK,0)) AS BAYAR,0 AS DISC FROM TRETURBELIA A LEFT JOIN TNOTADEBETB B ON A.NO_FAKTUR=B.NO_FAKTUR -- WHERE A.TERM>0" & vbCrLf
        sSQL &= "GROUP BY A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "Select DISTINCT 'Hutang' AS TIPE,A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_NOTA AS NO_FAKTUR,A.REF,(-1 * (C.HARGA_LAMA-C.HARGA)) AS NETTO,SUM(IFNULL(B.DK,0)) AS BAYAR,0 AS DISC FROM TREFUNDBELIA A LEFT JOIN TREFUNDBELIB C ON A.NO_NOTA=C.NO_NOTA LEFT JOIN TNOTADEBETB B ON A.NO_NOTA=B.NO_FAKTUR" & vbCrLf
        sSQL &= "GROUP BY A.CABANG,A.SUPP,A.TGL,A.NO_NOTA,A.REF,C.HARGA_LAMA,C.HARGA" & vbCrLf
        sSQL &= ") T1 " & vbCrLf
        sSQL &= ") T3" & vbCrLf
        ' Only rows where payments plus discount are below NETTO are kept. In the example above,
        ' 210,000 < 500,000, so the row stays.
        sSQL &= "WHERE T3.BAYAR+T3.DISC<T3.NETTO" & vbCrLf
        ' T3.RELASI here is the derived column from T1, which holds the supplier code. The outer
        ' select list reuses the alias RELASI for the supplier name.
        sSQL &= "AND T3.RELASI='" & MySqlHelper.EscapeString(txtSupp.Text) & "' " & vbCrLf
        ' ORDER BY is left out of the total form because that form returns a single aggregate row.
        If Not bTotalHutang Then sSQL &= "ORDER BY T3.TGL DESC" & vbCrLf

        Return sSQL
    End Function

    ''' <summary>
    ''' Runs the checks in order. At the first failure it shows a message, focuses the offending
    ''' field and returns False. If an exception occurs, the error is shown and the function ends
    ''' without a Return, so it yields False.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try

            'cek saldo data trial
            If bTrial Then
                ' In trial mode, saving is refused once more than 1500 headers exist.
                sSQL = "SELECT COUNT(NO_FAKTUR) AS JUMLAH FROM TTERIMARETURA"
                Dim dSaldo As New DataSet
                dSaldo = GetDataSet("TTERIMARETURA", sSQL)
                If CDbl(dSaldo.Tables("TTERIMARETURA").Rows(0)("JUMLAH")) > 1500 Then
                    MsgBox("Ini adalah program trial. Semua transaksi hanya dibatasi sampai 1500 transaksi saja.")
                    Return False
                End If
            End If

            ' Only existence in MSUPPLIER is checked here. The supplier prompt additionally
            ' requires AKTIF=1.
            If txtSupp.Text = "" Then
                MsgBox("Supplier tidak boleh kosong.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                txtSupp.Focus()
                Return False
            ElseIf Not bValidFieldValue("MSUPPLIER", "KODE='" & MySqlHelper.EscapeString(txtSupp.Text) & "'") Then
                MsgBox("Salah pengisian di kolom Supplier.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                txtSupp.Focus()
                Return False
            End If

            If bAdaToko Then
                If txtToko.Text = "" Then
                    MsgBox("Cabang tidak boleh kosong.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                    txtToko.Focus()
                    Return False
                ElseIf txtToko.Text <> sTokoPusat Then
                    If Not bValidFieldValue("MCABANG", "KODE='" & MySqlHelper.EscapeString(txtToko.Text) & "'") Then
                        MsgBox("Salah pengisian di kolom toko.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                        txtToko.Focus()
                        Return False
                    End If
                End If
            End If

            ' The comparison uses the full DateTime against Now, which includes the current time.
            If dtTgl.DateTime > Now Then
                MsgBox("Invalid Periode. Tanggal tidak bisa lebih besar dari tanggal hari ini.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                dtTgl.Focus()
                Return False

            End If
            ' MUNDUR_TGL sets how far back the date may go. A value of 0 or below skips the check.
            ' A value of 1 allows 0 days, so only today is accepted. A value of n > 1 allows n − 1
            ' days. Example: with 3, two days are allowed; if today is the 10th, the 8th passes
            ' (DateDiff 2) and the 7th fails (3 > 2).
            Dim iMundur As Integer = GetFieldValue("MSYSTEM", "", "MUNDUR_TGL", "")
            If iMundur = 1 Then
                iMundur = iMundur - 1
                If Not bEdit Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Now) > iMundur Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal hari ini.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                Else
                    ' When editing, the limit is measured from the header's stored TGL_INPUT
                    ' instead of from today.
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, GetFieldValue("TTERIMARETURA", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'", "TGL_INPUT", "")) > iMundur Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal input faktur.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If

                End If


            ElseIf iMundur > 1 Then
                iMundur = iMundur - 1
                If Not bEdit Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Now) > iMundur Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & iMundur & "hari (H-" & iMundur & "), dari tanggal hari ini.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                Else
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, GetFieldValue("TTERIMARETURA", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'", "TGL_INPUT", "")) > iMundur Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & iMundur & "hari (H-" & iMundur & "), dari tanggal input faktur.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                End If
            End If

            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        End Try
    End Function

    ''' <summary>
    ''' If cmdSimpan is enabled, the user is asked to confirm discarding the changes. Unlocking and
    ''' clearing the form then require CekQtyNol to pass. Its Exit Sub also skips the timer reset at
    ''' the end, which otherwise runs even when the user answers No. When nothing is pending, the
    ''' reset happens without the quantity check.
    ''' </summary>
    Private Sub Batal()
        If cmdSimpan.Enabled = True Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah perubahan data ingin dibatalkan?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian") = MsgBoxResult.Yes Then
                If Not CekQtyNol() Then Exit Sub
                UNLOCKED(eJTrans.TerimaRetur, txtFaktur.Text)
                LockedControl(False)
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
                cmdPrev.Enabled = True
                cmdNext.Enabled = True
            End If
        Else
            UNLOCKED(eJTrans.TerimaRetur, txtFaktur.Text)
            LockedControl(False)
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
            cmdPrev.Enabled = True
            cmdNext.Enabled = True

        End If

        ' These resets run even when the user answered No.
        Timer1.Enabled = False
        AutoRefresh.Visible = False
    End Sub

#End Region

#Region "User Action"

    ''' <summary>
    ''' Enter moves focus along the header: invoice, reference, date, supplier, then branch. Escape
    ''' cancels in most of these fields.
    ''' </summary>
    Private Sub txtFaktur_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtRef.Focus()
        End If
    End Sub

    Private Sub txtRef_KeyDown(sender As Object, e As KeyEventArgs) Handles txtRef.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' The prompt query selects NAMA, KODE, AL1, so sValues(1) is the branch code.
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
            {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                ' An Enter on a filled branch field validates, saves the header, reloads its
                ' detail rows and puts the cursor in the second visible grid column.
                If DataIsValid() Then
                    SimpanData()
                    RefreshGrid(txtFaktur.Text)
                    GridView1.RefreshData()
                    grdGrid.Focus()
                    GridView1.FocusedColumn = GridView1.VisibleColumns(1)
                End If

            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub dtTgl_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSupp.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        ElseIf e.KeyCode = Keys.Down Then
            ' Up and Down are swallowed so that the arrow keys do not step the date.
            e.Handled = True
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        End If

    End Sub

    Private Sub txtTerm_GotFocus(sender As Object, e As EventArgs) Handles txtTerm.GotFocus, txtTerm.EditValueChanged
        ' The due date is the document date plus the term in days, recalculated when the term
        ' field gains focus and when the term changes.
        dtJTGL.DateTime = dtTgl.DateTime.AddDays(txtTerm.Value)
    End Sub

    ''' <summary>
    ''' Enter returns focus to the supplier field.
    ''' </summary>
    Private Sub txtTerm_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTerm.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSupp.Focus()


        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtSupp_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupp.KeyDown

        If e.KeyCode = Keys.Enter Then
            ' An empty code, or one that is not an active supplier, opens the prompt instead of
            ' moving on. A chosen supplier fills the code and copies its TERM into the term field,
            ' which recalculates the due date through the term change handler.
            If txtSupp.Text = "" Or Not bValidFieldValue("MSUPPLIER", "KODE='" & MySqlHelper.EscapeString(txtSupp.Text) & "' AND AKTIF=1") Then
                If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER WHERE AKTIF=1", "MSUPPLIER", _
                {"Nama", "Kode", "Alamat"}, True, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.SUPPLIER, eJTrans.Master, "", "") Then
                    txtSupp.Text = sValues(1)
                    txtTerm.Value = CInt(GetFieldValue("MSUPPLIER", "KODE='" & MySqlHelper.EscapeString(txtSupp.Text) & "'", "TERM", ""))
                End If
            Else
                ' With a valid supplier, Enter goes to the branch field in multi-branch mode.
                ' Otherwise it saves directly, in the same way as the branch Enter path.
                If bAdaToko Then
                    txtToko.Focus()
                Else
                    If DataIsValid() Then
                        SimpanData()
                        RefreshGrid(txtFaktur.Text)
                        GridView1.RefreshData()
                        grdGrid.Focus()
                        GridView1.FocusedColumn = GridView1.VisibleColumns(1)
                    End If
                End If

            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 always opens the prompt, and after a choice it also calls ShowPopUpHutang.
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER WHERE AKTIF=1", "MSUPPLIER", _
                {"Nama", "Kode", "Alamat"}, True, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.SUPPLIER, eJTrans.Master, "", "") Then
                txtSupp.Text = sValues(1)
                txtTerm.Value = CInt(GetFieldValue("MSUPPLIER", "KODE='" & MySqlHelper.EscapeString(txtSupp.Text) & "'", "TERM", ""))
                ShowPopUpHutang()
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If

    End Sub

    ''' <summary>
    ''' Enter moves from the second date field to the term field.
    ''' </summary>
    Private Sub dtTgl2_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dtTgl2.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtTerm.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If

    End Sub

    ''' <summary>
    ''' Enter moves from discount to freight.
    ''' </summary>
    Private Sub txtDisc_KeyDown(sender As Object, e As KeyEventArgs) Handles txtDisc.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtOngkos.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If

    End Sub

    ''' <summary>
    ''' Enter moves from the tax percentage to the other-costs field.
    ''' </summary>
    Private Sub txtPpnPersen_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPpnPersen.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtLain2.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If

    End Sub
    Private Sub txtPpn_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPpn.KeyDown

    End Sub


    ''' <summary>
    ''' Enter moves from other costs to the notes field.
    ''' </summary>
    Private Sub txtLain2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtLain2.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKet.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If

    End Sub

    Private Sub txtKet_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKet.KeyDown
        ' Any key pressed with Ctrl held returns here, so Ctrl+Escape does not cancel. A plain
        ' Enter does nothing in this field.
        If e.Control Then
            Exit Sub
        ElseIf e.KeyCode = Keys.Enter Then
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    ''' <summary>
    ''' Each time the form is activated, focus moves to the add button.
    ''' </summary>
    Private Sub frmTerimaRetur_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        cmdTambah.Focus()

    End Sub

    Private Sub frmTerimaRetur_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' When a document is loaded, closing is cancelled while any detail row has a quantity of
        ' zero or less. Otherwise the document lock is released before the form closes.
        If txtFaktur.Text <> "" Then
            If Not CekQtyNol() Then
                e.Cancel = True
                Exit Sub
            End If

            UNLOCKED(eJTrans.TerimaRetur, txtFaktur.Text)
        End If
    End Sub

    ''' <summary>
    ''' Looks for detail rows of the current document with QTY &lt;= 0. The message names only the
    ''' first such row, with the item name looked up in MBARANG by KLP and KODE. A failing query
    ''' also returns False, so callers block closing or cancelling in that case too.
    ''' </summary>
    Private Function CekQtyNol() As Boolean
        Try
            sSQL = "SELECT * FROM TTERIMARETURB WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "' AND QTY<=0"
            Dim da As New DataSet
            da = GetDataSet("TTERIMARETURB", sSQL)

            If da.Tables("TTERIMARETURB").Rows.Count > 0 Then
                MsgBox("Tidak bisa simpan, karena barang '" & GetFieldValue("MBARANG", "KLP='" & MySqlHelper.EscapeString(da.Tables("TTERIMARETURB").Rows(0)("KLP").ToString) & "' AND KODE='" & MySqlHelper.EscapeString(da.Tables("TTERIMARETURB").Rows(0)("KODE").ToString) & "'", "NAMA", "").ToString & "' tidak ada Qty.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

#End Region

End Class
