' Loads a canvasser sales invoice into the form, sets up the warehouse lookup for its lines,
' recomputes the net total and shows the customer's open receivables against their credit limit.
' RefreshData reads the header from TJUALA and then calls RefreshGrid for the TJUALB lines.
' RefreshGrid and ShowPopUpPiutang each replace the shared daTrading, cbTrading and dtTrading
' trio, so whichever ran last owns it. QueryPiutang builds its SQL in the shared sSQL, which
' ShowPopUpPiutang runs once for the list and once for the total.
Imports MySql.Data.MySqlClient
Imports BELREVEX.CELLULAR

Partial Public Class frmPenjualanKanvaser
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' A null key becomes an empty string, and no matching header clears the form. Any exception,
    ''' including a conversion of a null date or number, ends in the message box and leaves the
    ''' controls already set as they are.
    ''' </summary>
    Private Sub RefreshData(sKey As String)
        Try
            sSQL = "SELECT * FROM TJUALA WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(If(sKey, "")) & "'"
            Dim ds As New DataSet
            ds = GetDataSet("TJUALA", sSQL)

            If ds.Tables("TJUALA").Rows.Count > 0 Then
                txtFaktur.Text = ds.Tables("TJUALA").Rows(0).Item("NO_FAKTUR").ToString
                txtRef.Text = ds.Tables("TJUALA").Rows(0).Item("REF").ToString
                txtToko.Text = ds.Tables("TJUALA").Rows(0).Item("CABANG").ToString
                dtTgl.DateTime = ds.Tables("TJUALA").Rows(0).Item("TGL")
                dtTgl2.DateTime = ds.Tables("TJUALA").Rows(0).Item("TGL2")

                txtTerm.Value = CInt(ds.Tables("TJUALA").Rows(0).Item("TERM"))
                dtJTGL.DateTime = ds.Tables("TJUALA").Rows(0).Item("JTGL")
                txtPelanggan.Text = ds.Tables("TJUALA").Rows(0).Item("PELANGGAN").ToString
                txtSalesman.Text = ds.Tables("TJUALA").Rows(0).Item("SALESMAN").ToString
                txtKet.Text = ds.Tables("TJUALA").Rows(0).Item("KET").ToString
                txtDisc.Value = CDbl(ds.Tables("TJUALA").Rows(0).Item("DISC"))
                txtOngkos.Value = CDbl(ds.Tables("TJUALA").Rows(0).Item("ONGKOS"))
                txtPpnPersen.Value = CDbl(ds.Tables("TJUALA").Rows(0).Item("PPN"))
                txtPpn.Value = CDbl(ds.Tables("TJUALA").Rows(0).Item("NILAI_PPN"))
                txtLain2.Value = CDbl(ds.Tables("TJUALA").Rows(0).Item("LAIN2"))
                txtNetto.Value = CDbl(ds.Tables("TJUALA").Rows(0).Item("NETTO"))
                lblCetak.Text = ds.Tables("TJUALA").Rows(0).Item("ICETAK").ToString

                'ONLY UMUM
                If txtPelanggan.Text.ToUpper = GetFieldValue("MSYSTEM", "", "KODE_UMUM", "").ToString.ToUpper Then
                    ' Walk-in fields are filled only when the customer code matches the MSYSTEM
                    ' KODE_UMUM value, compared case-insensitively. "- " is stripped from the
                    ' stored name.
                    txtNamaUmum.Text = ds.Tables("TJUALA").Rows(0).Item("NAMA_UMUM").ToString.Replace("- ", "")
                    txtAL1Umum.Text = ds.Tables("TJUALA").Rows(0).Item("AL1_UMUM").ToString
                    txtAL2Umum.Text = ds.Tables("TJUALA").Rows(0).Item("AL2_UMUM").ToString
                    txtTelpUmum.Text = ds.Tables("TJUALA").Rows(0).Item("TELP_UMUM").ToString
                End If

                ' The locked label mirrors the boolean LockTransaksi returns for this invoice
                ' number and date.
                If LockTransaksi(2, txtFaktur.Text, dtTgl.DateTime, False, True) = True Then
                    lblLocked.Visible = True
                Else
                    lblLocked.Visible = False
                End If

                ' An empty search fragment loads every line of the invoice.
                RefreshGrid(txtFaktur.Text, "")

                cmdUbah.Enabled = True
                cmdHapus.Enabled = True

                GetAttributToko(ds.Tables("TJUALA").Rows(0).Item("CABANG").ToString)
            Else
                ClearForm()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Fills repLookGD with selectable warehouses. Every variant excludes TIPE '1', with NULL
    ''' treated as '0'. When bMultiToko is on and the branch is not "00", it also limits the list to
    ''' one branch.
    ''' </summary>
    Private Sub SetLookUpGD()
        Try
            Dim bs As BindingSource, ds As DataSet, dap As MySqlDataAdapter, colnci As DevExpress.XtraEditors.Controls.LookUpColumnInfoCollection

            ' The branch comes from the form when bAdaToko is set, otherwise from sToko.
            Dim sCabang As String = MySqlHelper.EscapeString(CStr(IIf(bAdaToko = True, txtToko.Text, sToko)))
            Dim sUid As String = MySqlHelper.EscapeString(sUserName)

            ' Users whose level equals MSYSTEM LVL get a pattern match: their own MLOGIN GD if
            ' set, otherwise MSYSTEM GD8.
            If iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "LVL", "").ToString.ToUpper Then
                Dim str As String = GetFieldValue("MSYSTEM", "", "GD8", "").ToString
                If GetFieldValue("MLOGIN", "UID='" & sUid & "'", "GD", "").ToString <> "" Then
                    str = GetFieldValue("MLOGIN", "UID='" & sUid & "'", "GD", "").ToString
                End If
                ' A pattern that already holds % is used as given; otherwise it is wrapped, so
                ' "01" matches any code containing 01.
                If str.Contains("%") Then
                    sSQL = "SELECT KODE AS GD,NAMA FROM MGUDANG WHERE KODE LIKE '" & MySqlHelper.EscapeString(str) & "' AND IFNULL(TIPE,'0')<>'1' " & IIf(bMultiToko = False, "", IIf(txtToko.Text = "00", "", "AND CABANG='" & sCabang & "' "))
                Else
                    sSQL = "SELECT KODE AS GD,NAMA FROM MGUDANG WHERE KODE LIKE '%" & MySqlHelper.EscapeString(str) & "%' AND IFNULL(TIPE,'0')<>'1' " & IIf(bMultiToko = False, "", IIf(txtToko.Text = "00", "", "AND CABANG='" & sCabang & "' "))
                End If
            Else
                ' Other users get exactly the warehouse in their MLOGIN GD, or all warehouses when
                ' it is empty.
                If GetFieldValue("MLOGIN", "UID='" & sUid & "'", "GD", "").ToString <> "" Then
                    sSQL = "SELECT KODE AS GD,NAMA FROM MGUDANG WHERE KODE='" & MySqlHelper.EscapeString(GetFieldValue("MLOGIN", "UID='" & sUid & "'", "GD", "").ToString) & "' AND IFNULL(TIPE,'0')<>'1' " & IIf(bMultiToko = False, "", IIf(txtToko.Text = "00", "", "AND CABANG='" & sCabang & "' "))
                Else
                    sSQL = "SELECT KODE AS GD,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' " & IIf(bMultiToko = False, "", IIf(txtToko.Text = "00", "", "AND CABANG='" & sCabang & "' "))
                End If
            End If

            ds = New DataSet
            dap = New MySqlDataAdapter(sSQL, CN)
            dap.Fill(ds, "GD")
            bs = New BindingSource(ds, "GD")
            ' Columns are cleared first so repeated calls do not stack duplicate lookup columns.
            repLookGD.Columns.Clear()

            repLookGD.DataSource = bs
            repLookGD.DisplayMember = "GD"
            repLookGD.ValueMember = "GD"
            repLookGD.PopupWidth = 450

            colnci = repLookGD.Columns
            colnci.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("GD", 100, "Gudang"))
            colnci.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NAMA", 350, "Nama"))

            repLookGD.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            repLookGD.AutoSearchColumnIndex = 0
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Net equals the line total minus discount plus freight, VAT amount and other charges. For
    ''' lines of 1,000,000, disc 50,000, ongkos 20,000, PPN 100,000 and lain2 0, the net is
    ''' 1,070,000. IFNULL keeps the sum at 0 for an invoice with no lines. There is no handler here,
    ''' so errors reach the caller. SimpanData runs only after txtNetto is updated.
    ''' </summary>
    Public Sub HitungTotal()
        Dim ds As New DataSet

        ds = GetDataSet("TJUALB", "SELECT IFNULL(SUM(TOTAL),0) AS TOTAL FROM TJUALB WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'")
        Dim dTotal As Double = ds.Tables("TJUALB").Rows(0).Item("TOTAL")

        txtNetto.Value = dTotal - txtDisc.Value + (txtOngkos.Value + txtPpn.Value + txtLain2.Value)

        SimpanData()
    End Sub
    ''' <summary>
    ''' sSearch is appended raw after the invoice filter, so it must be empty or start with a clause
    ''' such as AND. The command builder lets edits in dtTrading be written back through daTrading.
    ''' Focus returns to iLastRow.
    ''' </summary>
    Public Sub RefreshGrid(sKey As String, Optional sSearch As String = "")
        Try
            daTrading = New MySqlDataAdapter("SELECT * FROM TJUALB WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(If(sKey, "")) & "' " & sSearch & " ORDER BY RECNUM", CN)
            cbTrading = New MySqlCommandBuilder(daTrading)
            dtTrading = New DataTable
            daTrading.Fill(dtTrading)

            grdGrid.DataSource = dtTrading
            GridView1.FocusedRowHandle = iLastRow
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Unions four sources: opening balances and sales invoices, each paired with TPENERIMAANB
    ''' payments; sales returns, with negated netto and TNOTAKREDITB credits; and refunds, with
    ''' negated price difference. The "-- WHERE A.TERM&gt;0" text is a SQL comment that ends at
    ''' vbCrLf, so no term filter applies.
    ''' </summary>
    Private Function QueryPiutang(Optional bTotalPiutang As Boolean = False) As String
        If bTotalPiutang = False Then
            sSQL = "SELECT T3.TIPE,T3.NAMA AS RELASI,T3.BUKTI AS NO_FAKTUR,T3.NETTO,(T3.BAYAR + T3.DISC) AS BAYAR,T3.TGL,T3.JTGL,(T3.NETTO-(T3.BAYAR+T3.DISC)) AS SISA FROM(" & vbCrLf
        Else
            ' Total mode returns a single summed SISA row with no ORDER BY.
            sSQL = "SELECT IFNULL(SUM(T3.NETTO-(T3.BAYAR+T3.DISC)),0) AS SISA FROM(" & vbCrLf
        End If
        sSQL = sSQL & "SELECT T2.TIPE,T2.CABANG,T2.NO_FAKTUR AS BUKTI,T2.REF,T2.TGL,T2.JTGL,T2.PELANGGAN AS RELASI,(SELECT NAMA FROM MPELANGGAN WHERE KODE=T2.PELANGGAN) AS NAMA,T2.NETTO,T2.BAYAR,T2.DISC FROM (" & vbCrLf
        sSQL = sSQL & "SELECT DISTINCT 'Piutang' AS TIPE,A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.SALDO AS NETTO,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.DISC,0)) AS DISC FROM TPIUTANGDAGANGAWAL A LEFT JOIN TPENERIMAANB B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf
        sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.SALDO" & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf
        sSQL = sSQL & "SELECT DISTINCT 'Piutang' AS TIPE,A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.DISC,0)) AS DISC FROM TJUALA A LEFT JOIN TPENERIMAANB B ON A.NO_FAKTUR=B.NO_FAKTUR -- WHERE A.TERM>0 " & vbCrLf
        sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO " & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf
        sSQL = sSQL & "SELECT DISTINCT 'Piutang' AS TIPE,A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,(-1 * A.NETTO) AS NETTO,SUM(IFNULL(B.DK,0)) AS BAYAR,0 AS DISC FROM TRETURJUALA A LEFT JOIN TNOTAKREDITB B ON A.NO_FAKTUR=B.NO_FAKTUR -- WHERE A.TERM>0 " & vbCrLf
        sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO " & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf
        sSQL = sSQL & "Select DISTINCT 'Piutang' AS TIPE,A.CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.NO_NOTA AS NO_FAKTUR,A.REF,(-1 * (C.HARGA_LAMA-C.HARGA)) AS NETTO,SUM(IFNULL(B.DK,0)) AS BAYAR,0 AS DISC FROM TREFUNDJUALA A LEFT JOIN TREFUNDJUALB C ON A.NO_NOTA=C.NO_NOTA LEFT JOIN TNOTAKREDITB B ON A.NO_NOTA=B.NO_FAKTUR" & vbCrLf
        sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.NO_NOTA,A.REF,C.HARGA_LAMA,C.HARGA" & vbCrLf
        sSQL = sSQL & ") T2" & vbCrLf
        sSQL = sSQL & ") T3" & vbCrLf
        ' Rows with negative NETTO pass only when BAYAR plus DISC is lower still. A return of
        ' -200,000 with nothing credited gives 0 < -200,000, so that row is left out.
        sSQL = sSQL & "WHERE T3.BAYAR+T3.DISC<T3.NETTO" & vbCrLf
        ' T3.RELASI here is the derived-table column holding the customer code, not the name alias
        ' shown in the list, so it matches txtPelanggan.
        sSQL = sSQL & "AND T3.RELASI='" & MySqlHelper.EscapeString(txtPelanggan.Text) & "' " & vbCrLf
        If bTotalPiutang = False Then
            sSQL = sSQL & "ORDER BY T3.TGL DESC" & vbCrLf
        End If

        Return sSQL
    End Function
    ''' <summary>
    ''' Does nothing while bDariNavigasi is set. Otherwise it shows the customer's open items in
    ''' GridControl2 and then computes the remaining credit.
    ''' </summary>
    Private Sub ShowPopUpPiutang()
        Try
            If bDariNavigasi = True Then Exit Sub

            daTrading = New MySqlDataAdapter(QueryPiutang(), CN)
            cbTrading = New MySqlCommandBuilder(daTrading)
            dtTrading = New DataTable
            daTrading.Fill(dtTrading)

            GridControl2.DataSource = dtTrading
            GroupControl2.Text = txtNamaPelanggan.Text & " :"
            GroupControl2.Visible = True

            'HITUNG TOTAL PIUTANG
            Dim dSisa As Double = 0
            Dim ds As New DataSet
            ds = GetDataSet("PIUTANG", QueryPiutang(True))
            If ds.Tables("PIUTANG").Rows.Count > 0 Then
                dSisa = ds.Tables("PIUTANG").Rows(0).Item("SISA")
            End If

            ' Available credit equals the limit minus outstanding. With a limit of 10,000,000 and
            ' 3,500,000 outstanding, it shows 6,500,000; it turns negative once the customer is
            ' over the limit.
            txtLimit.Value = CDbl(GetFieldValue("MPELANGGAN", "KODE='" & MySqlHelper.EscapeString(txtPelanggan.Text) & "'", "KREDIT_LIMIT", ""))
            txtSaldoPiutang.Value = CDbl(txtLimit.Value) - dSisa
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
