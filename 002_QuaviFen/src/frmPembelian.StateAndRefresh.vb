' Loads, shows and edits one purchase invoice: a header record from TBELIA, its item lines from
' TBELIB and the serial rows of the focused item from TBELIC. RefreshData fills the header, checks
' the transaction lock and then calls RefreshGrid, which refreshes the serial grid through
' RefreshGridSN. RefreshGrid and RefreshGridSN keep their adapter, command builder and DataTable
' in form fields so grid edits can be written back later. HitungTotal works out the footer amounts
' from the saved lines. QueryPiutang builds the SQL for the supplier's open payable balances.
' Several methods assign the same sSQL variable, so its text is only valid right after it is
' built.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports MySql.Data.MySqlClient

Partial Public Class frmPembelian
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Passing True makes the user-entered fields and the grid cells editable. Invoice number,
    ''' display names, due date, PPN amount and netto stay read-only in both states because they are
    ''' filled or computed by code.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        txtFaktur.Properties.ReadOnly = True
        txtRef.Properties.ReadOnly = Not bLocked
        txtToko.Properties.ReadOnly = Not bLocked
        txtToko.Enabled = bLocked
        txtNamaToko.Properties.ReadOnly = True
        dtTgl.Properties.ReadOnly = Not bLocked
        dtTgl2.Properties.ReadOnly = Not bLocked
        txtTerm.Properties.ReadOnly = Not bLocked
        dtJTGL.Properties.ReadOnly = True
        txtSupp.Properties.ReadOnly = Not bLocked
        txtSupp.Properties.Buttons(0).Visible = bLocked
        txtNamaSupp.Properties.ReadOnly = True
        txtKet.Properties.ReadOnly = Not bLocked
        txtDiscPersen.Properties.ReadOnly = Not bLocked
        txtDisc.Properties.ReadOnly = Not bLocked
        txtOngkos.Properties.ReadOnly = Not bLocked
        txtPpnPersen.Properties.ReadOnly = Not bLocked
        txtPpn.Properties.ReadOnly = True
        txtLain2.Properties.ReadOnly = Not bLocked
        txtNetto.Properties.ReadOnly = True

        For i As Integer = 0 To GridView1.Columns.Count - 1
            GridView1.Columns(i).OptionsColumn.AllowEdit = bLocked
        Next

        ' The new-item row is offered only while editing, so a browsed invoice cannot gain lines
        ' from the grid.
        If Not bLocked Then
            GridView1.OptionsView.NewItemRowPosition = NewItemRowPosition.None
        Else
            GridView1.OptionsView.NewItemRowPosition = NewItemRowPosition.Bottom
        End If
        ' The lock label is always hidden here; RefreshData shows it again when the loaded invoice
        ' is locked.
        lblLocked.Visible = False
        lblCetak.Properties.ReadOnly = True

        txtSearch.Properties.ReadOnly = Not bLocked
        PictureEdit1.Properties.ReadOnly = Not bLocked
        PictureEdit2.Properties.ReadOnly = Not bLocked
    End Sub

    Private Sub LockedHeader(ByVal bLocked As Boolean)

    End Sub

    ''' <summary>
    ''' Resets the header to blank or zero values, then reloads the item grid for an empty key so no
    ''' lines from the previous invoice stay on screen.
    ''' </summary>
    Private Sub ClearForm()
        txtFaktur.Text = ""
        txtRef.Text = ""
        txtNamaToko.Text = ""
        txtToko.Text = ""
        dtTgl.Text = ""
        dtTgl2.Text = ""
        txtTerm.Value = 0
        dtJTGL.Text = ""
        txtSupp.Text = ""
        txtNamaSupp.Text = ""
        txtKet.Text = ""
        txtDiscPersen.Value = 0
        txtDisc.Value = 0
        txtOngkos.Value = 0
        txtPpnPersen.Value = 0
        txtPpn.Value = 0
        txtLain2.Value = 0
        txtNetto.Value = 0
        lblCetak.Text = ""
        RefreshGrid("")

    End Sub

    ''' <summary>
    ''' Turns a Nothing value into an empty string before escaping, so every query builder below can
    ''' pass raw control text without a null check.
    ''' </summary>
    Private Shared Function EscapeSql(ByVal sValue As String) As String
        Return MySqlHelper.EscapeString(If(sValue, ""))
    End Function

    ''' <summary>
    ''' Loads the header of invoice sKey into the controls, or clears the form when no row matches.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Try
            sSQL = "SELECT * FROM TBELIA WHERE NO_FAKTUR='" + EscapeSql(sKey) + "'"
            Dim dsX As New DataSet
            dsX = GetDataSet("TBELIA", sSQL)

            If dsX.Tables("TBELIA").Rows.Count > 0 Then
                txtFaktur.Text = dsX.Tables("TBELIA").Rows(0).Item("NO_FAKTUR").ToString
                txtRef.Text = dsX.Tables("TBELIA").Rows(0).Item("REF").ToString
                txtToko.Text = dsX.Tables("TBELIA").Rows(0).Item("CABANG").ToString
                ' CDate, CInt and CDbl throw on a DBNull column; the Catch then only shows the
                ' message, and the fields already assigned keep their new values.
                dtTgl.DateTime = CDate(dsX.Tables("TBELIA").Rows(0).Item("TGL"))
                dtTgl2.DateTime = CDate(dsX.Tables("TBELIA").Rows(0).Item("TGL2"))
                txtTerm.Value = CInt(dsX.Tables("TBELIA").Rows(0).Item("TERM"))
                dtJTGL.DateTime = CDate(dsX.Tables("TBELIA").Rows(0).Item("JTGL"))
                txtSupp.Text = dsX.Tables("TBELIA").Rows(0).Item("SUPP").ToString
                txtKet.Text = dsX.Tables("TBELIA").Rows(0).Item("KET").ToString
                txtDiscPersen.Value = CDbl(dsX.Tables("TBELIA").Rows(0).Item("DISC_PERSEN"))
                txtDisc.Value = CDbl(dsX.Tables("TBELIA").Rows(0).Item("DISC"))
                txtOngkos.Value = CDbl(dsX.Tables("TBELIA").Rows(0).Item("ONGKOS"))
                txtPpnPersen.Value = CDbl(dsX.Tables("TBELIA").Rows(0).Item("PPN"))
                txtPpn.Value = CDbl(dsX.Tables("TBELIA").Rows(0).Item("NILAI_PPN"))
                txtLain2.Value = CDbl(dsX.Tables("TBELIA").Rows(0).Item("LAIN2"))
                txtNetto.Value = CDbl(dsX.Tables("TBELIA").Rows(0).Item("NETTO"))
                lblCetak.Text = dsX.Tables("TBELIA").Rows(0).Item("ICETAK").ToString

                ' The Boolean result of LockTransaksi for this invoice number and date decides
                ' only whether the lock label is shown.
                If ModuleProject.LockTransaksi(1, txtFaktur.Text, dtTgl.DateTime, False, True) Then
                    lblLocked.Visible = True
                Else
                    lblLocked.Visible = False
                End If
                ' The grid is keyed on txtFaktur.Text as stored in the database, not on the sKey
                ' argument.
                Call RefreshGrid(txtFaktur.Text)

                cmdUbah.Enabled = True
                cmdHapus.Enabled = True
                ModuleProject.GetAttributToko(dsX.Tables("TBELIA").Rows(0).Item("CABANG").ToString)
            Else
                Call ClearForm()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the warehouse lookup used in the grid, excluding warehouses whose TIPE is '1'. The
    ''' list is filtered by user rights and branch.
    ''' </summary>
    Private Sub SetLookUpGD()
        Try
            ' The trailing space matters because the optional AND clauses below are appended
            ' directly after it.
            sSQL = "SELECT KODE AS GD,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
            ' ADMINISTRATOR, compared case-insensitively, sees every warehouse. In single-branch
            ' mode a user is limited to the warehouses listed for them in MLOGIN_GD, but only when
            ' the MSYSTEM setting MLOGIN_GD is "0" and the user has no row for GD 'SG'. In
            ' multi-branch mode, without bAdaToko, the list is limited to the current branch
            ' sToko.
            If sUserName.ToUpper <> "ADMINISTRATOR" Then
                If Not bMultiCabang Then
                    If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                        If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" + EscapeSql(sUserName) + "'") Then
                            sSQL += "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" + EscapeSql(sUserName) + "')"
                        End If
                    End If
                Else
                    If Not bAdaToko Then
                        sSQL += "AND CABANG='" + EscapeSql(sToko) + "' "
                    End If
                End If
            End If

            Dim dsX As New DataSet
            Dim daX As MySqlDataAdapter = New MySqlDataAdapter(sSQL, CN)
            daX.Fill(dsX, "GD")

            Dim bsX As New BindingSource(dsX, "GD")
            ' The columns are cleared first so that calling this again does not add the GD and
            ' NAMA columns twice.
            repLookGD.Columns.Clear()
            repLookGD.DataSource = bsX
            repLookGD.DisplayMember = "GD"
            repLookGD.ValueMember = "GD"
            repLookGD.PopupWidth = 450
            With repLookGD.Columns
                .Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("GD", 52, "Gud."))
                .Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NAMA", 350, "Nama"))
            End With
            ' AutoComplete searches column 0, so typing matches warehouse codes, not names.
            repLookGD.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            repLookGD.AutoSearchColumnIndex = 0
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes discount, PPN and netto from the stored lines. It returns at once when the
    ''' invoice header is not yet saved in TBELIA.
    ''' </summary>
    Public Sub HitungTotal()
        If Not bValidFieldValue("TBELIA", "NO_FAKTUR='" + EscapeSql(txtFaktur.Text) + "'") Then Return

        Dim dsX As New DataSet
        Dim dTotal As Double = 0
        Dim dTotal2 As Double = 0

        ' TOTAL is the gross of price times quantity minus the line discounts. TOTAL2 is the sum
        ' of the stored line totals. IFNULL makes both 0 when the invoice has no lines.
        dsX = GetDataSet("TBELIB", "SELECT IFNULL(SUM(HARGA*QTY),0)-IFNULL(SUM(NILAI_DISC),0) AS TOTAL,IFNULL(SUM(TOTAL),0) AS TOTAL2 FROM TBELIB WHERE NO_FAKTUR='" + EscapeSql(txtFaktur.Text) + "'")
        If dsX.Tables("TBELIB").Rows.Count > 0 Then
            dTotal = dsX.Tables("TBELIB").Rows(0).Item("TOTAL")
            dTotal2 = dsX.Tables("TBELIB").Rows(0).Item("TOTAL2")
        End If

        txtDisc.Value = (txtDiscPersen.Value / 100) * dTotal
        txtPpn.Value = (txtPpnPersen.Value / 100) * dTotal

        ' When the MSYSTEM setting DEFAULT_PPN is 2, netto starts from the summed line totals
        ' instead of dTotal. Continuing the example with 5000 freight, the other branch gives
        ' 67000 − 6700 + 5000 + 7370 + 0 = 72670.
        If CInt(GetFieldValue("MSYSTEM", "", "DEFAULT_PPN", "")) = 2 Then
            txtNetto.Value = dTotal2 - txtDisc.Value + (txtOngkos.Value + txtPpn.Value + txtLain2.Value)
        Else
            txtNetto.Value = dTotal - txtDisc.Value + (txtOngkos.Value + txtPpn.Value + txtLain2.Value)
        End If
    End Sub

    ''' <summary>
    ''' sSearch is appended unescaped right after the invoice condition, so callers must pass a
    ''' complete fragment starting with AND, or an empty string.
    ''' </summary>
    Public Sub RefreshGrid(ByVal sKey As String, Optional ByVal sSearch As String = "")
        Try
            daTrading = New MySqlDataAdapter("SELECT * FROM TBELIB WHERE NO_FAKTUR='" + EscapeSql(sKey) + "' " + sSearch + " ORDER BY RECNUM", CN)
            ' The builder registers with daTrading so a later Update on it can generate INSERT,
            ' UPDATE and DELETE commands from this single-table SELECT.
            cbTrading = New MySqlCommandBuilder(daTrading)
            dtTrading = New DataTable
            daTrading.Fill(dtTrading)
            grdGrid.DataSource = dtTrading
            ' Restores focus to the row index kept in iLastRow. If that row has no RECNUM value,
            ' for example when the grid is empty, ToString throws and the inner Catch reloads the
            ' serial grid with an empty key instead.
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
    ''' Loads the serial rows of one item line, linked through RECNUM_BARANG to the RECNUM of a
    ''' TBELIB row.
    ''' </summary>
    Public Sub RefreshGridSN(ByVal sRecnumBarang As String)
        Try
            da2Trading = New MySqlDataAdapter("SELECT * FROM TBELIC WHERE RECNUM_BARANG='" + EscapeSql(sRecnumBarang) + "' ORDER BY RECNUM", CN)
            cb2Trading = New MySqlCommandBuilder(da2Trading)
            dt2Trading = New DataTable
            da2Trading.Fill(dt2Trading)
            GridControl1.DataSource = dt2Trading
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the barcode print rows of the current invoice. The adapter and builder are kept in
    ''' daRetail and cbRetail for SaveGridDataBarcode.
    ''' </summary>
    Private Sub RefreshGridBarcode()
        Try
            sSQL = "SELECT * FROM LPRINT_BARCODE WHERE NO_FAKTUR='" + EscapeSql(txtFaktur.Text) + "' "
            daRetail = New MySqlDataAdapter(sSQL, CN)
            cbRetail = New MySqlCommandBuilder(daRetail)
            dtRetail = New DataTable
            daRetail.Fill(dtRetail)

            GridControl3.DataSource = dtRetail
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes edits made in the barcode grid back to LPRINT_BARCODE through daRetail. It depends on
    ''' RefreshGridBarcode having filled daRetail and dtRetail first.
    ''' </summary>
    Private Sub SaveGridDataBarcode()
        Try
            Dim view As ColumnView = CType(GridControl3.FocusedView, ColumnView)

            ' CloseEditor moves the value in the open cell into the row. UpdateCurrentRow then
            ' validates and posts it to dtRetail. When that returns False, nothing is sent to the
            ' database.
            view.CloseEditor()
            If (view.UpdateCurrentRow()) Then
                ' Build the INSERT, UPDATE and DELETE statements.
                Dim cb As New MySqlCommandBuilder(daRetail)
                ' Update the data source.
                daRetail.UpdateCommand = cb.GetUpdateCommand
                ' Only rows whose state changed since the last fill or update are sent.
                daRetail.Update(dtRetail)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a query of the current supplier's documents that still have a balance. With
    ''' bTotalHutang it returns a single SISA sum instead of the document list.
    ''' </summary>
    Private Function QueryPiutang(Optional bTotalHutang As Boolean = False) As String
        ' The supplier code is escaped once and reused in every union branch below.
        Dim sSupp As String = EscapeSql(txtSupp.Text)

        If Not bTotalHutang Then
            sSQL = "SELECT T3.TIPE,T3.NAMA AS RELASI,T3.BUKTI AS NO_FAKTUR,T3.NETTO,T3.BAYAR,T3.REF,T3.TGL,T3.JTGL,(T3.NETTO-T3.BAYAR) AS SISA FROM(" + vbCrLf
        Else
            sSQL = "SELECT IFNULL(SUM(T3.NETTO-T3.BAYAR),0) AS SISA FROM(" + vbCrLf
        End If

        ' T2 groups movements per document. NETTO is opening balance plus debits, BAYAR is credits
        ' plus payment discounts. Example: an invoice of 1000000 paid 600000 with 50000 discount
        ' gives NETTO 1000000, BAYAR 650000 and SISA 350000.
        sSQL += "SELECT 'HUTANG' AS TIPE,T2.NAMA,T2.BUKTI,SUM(T2.AWAL)+SUM(T2.DEBET) AS NETTO,SUM(T2.KREDIT)+SUM(DISC) AS BAYAR,T2.REF,T2.TGL,T2.JTGL FROM (" + vbCrLf
        sSQL += "SELECT T1.CABANG,T1.NO_FAKTUR AS BUKTI,T1.REF,T1.TGL,T1.JTGL,T1.SUPP AS RELASI,T1.VOUCHER,'' AS NAMA,T1.AWAL,T1.DEBET,T1.KREDIT,T1.DISC AS DISC FROM (" + vbCrLf
        ' Opening balances enter as AWAL, and their payments enter as KREDIT and DISC. The inner
        ' join to TPEMBAYARANA counts only payment lines whose voucher header exists.
        sSQL += "SELECT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,A.SALDO AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC FROM THUTANGDAGANGAWAL A WHERE A.SUPP='" + sSupp + "' " + vbCrLf
        sSQL += "UNION ALL" + vbCrLf
        sSQL += "SELECT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM THUTANGDAGANGAWAL A INNER JOIN TPEMBAYARANB C ON A.NO_FAKTUR=C.NO_FAKTUR AND A.SUPP=C.SUPP INNER JOIN TPEMBAYARANA D ON C.VOUCHER=D.VOUCHER WHERE A.SUPP='" + sSupp + "'" + vbCrLf
        sSQL += "UNION ALL" + vbCrLf
        ' Purchase netto is a debit. Payments are matched on SUPP, and also on SUPP2 so invoices
        ' assigned to a second supplier are included.
        sSQL += "SELECT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,0 AS AWAL,A.NETTO AS DEBET,0 AS KREDIT,0 AS DISC FROM TBELIA A WHERE A.SUPP='" + sSupp + "' " + vbCrLf
        sSQL += "UNION ALL" + vbCrLf
        sSQL += "SELECT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM TBELIA A INNER JOIN TPEMBAYARANB C ON A.NO_FAKTUR=C.NO_FAKTUR AND A.SUPP=C.SUPP INNER JOIN TPEMBAYARANA D ON C.VOUCHER=D.VOUCHER WHERE A.SUPP='" + sSupp + "' " + vbCrLf
        sSQL += "UNION ALL" + vbCrLf
        sSQL += "SELECT A.CABANG,A.SUPP2 AS SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM TBELIA A INNER JOIN TPEMBAYARANB C ON A.NO_FAKTUR=C.NO_FAKTUR AND A.SUPP2=C.SUPP INNER JOIN TPEMBAYARANA D ON C.VOUCHER=D.VOUCHER WHERE A.SUPP2='" + sSupp + "' " + vbCrLf
        sSQL += "UNION ALL" + vbCrLf
        ' Purchase returns lower the balance, and debit notes booked against them add back their
        ' DK amount.
        sSQL += "SELECT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,0 AS AWAL,0 AS DEBET,A.NETTO AS KREDIT,0 AS DISC FROM TRETURBELIA A WHERE A.SUPP='" + sSupp + "' " + vbCrLf
        sSQL += "UNION ALL" + vbCrLf
        sSQL += "SELECT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,C.DK AS DEBET,0 AS KREDIT,0 AS DISC FROM TRETURBELIA A INNER JOIN TNOTADEBETB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TNOTADEBETA D ON C.VOUCHER=D.VOUCHER WHERE A.SUPP='" + sSupp + "' " + vbCrLf
        sSQL += "UNION ALL" + vbCrLf
        ' Refund lines are summed per nota so that each refund contributes one credit row, dated
        ' on its own date as both TGL and JTGL.
        sSQL += "SELECT A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_NOTA,A.REF,'' AS VOUCHER,0 AS AWAL,0 AS DEBET, SUM(B.TOTAL) AS KREDIT,0 AS DISC FROM TREFUNDBELIA A INNER JOIN TREFUNDBELIB B ON A.NO_NOTA=B.NO_NOTA WHERE A.SUPP='" + sSupp + "' " + vbCrLf
        sSQL += "GROUP BY A.CABANG,A.TGL,A.NO_NOTA,A.REF,A.SUPP" + vbCrLf
        sSQL += "UNION ALL" + vbCrLf
        sSQL += "SELECT A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_NOTA,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,C.DK AS DEBET,0 AS KREDIT,0 AS DISC FROM TREFUNDBELIA A INNER JOIN TNOTADEBETB C ON A.NO_NOTA=C.NO_FAKTUR INNER JOIN TNOTADEBETA D ON C.VOUCHER=D.VOUCHER WHERE A.SUPP='" + sSupp + "' " + vbCrLf
        sSQL += "UNION ALL" + vbCrLf
        ' TTERIMARETURA netto is a debit and its payments are credits, in the same way as
        ' invoices.
        sSQL += "SELECT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,0 AS AWAL,A.NETTO AS DEBET,0 AS KREDIT,0 AS DISC FROM TTERIMARETURA A WHERE A.SUPP='" + sSupp + "' " + vbCrLf
        sSQL += "UNION ALL" + vbCrLf
        sSQL += "SELECT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM TTERIMARETURA A INNER JOIN TPEMBAYARANB C ON A.NO_FAKTUR=C.NO_FAKTUR AND A.SUPP=C.SUPP INNER JOIN TPEMBAYARANA D ON C.VOUCHER=D.VOUCHER WHERE A.SUPP='" + sSupp + "' " + vbCrLf

        ' Only the eCALRIVAN and eBRIDEVIA versions also include the service cut notes from
        ' TPOTONGNOTASERVICE2 and their debit notes.
        Select Case sVersi
            Case eVersi.eCALRIVAN, eVersi.eBRIDEVIA
                sSQL += "UNION ALL" + vbCrLf
                sSQL += "SELECT A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,'' AS REF,'' AS VOUCHER,0 AS AWAL,0 AS DEBET,A.NILAI_PR AS KREDIT,0 AS DISC FROM TPOTONGNOTASERVICE2 A WHERE A.SUPP='" + sSupp + "' " + vbCrLf
                sSQL += "UNION ALL" + vbCrLf
                sSQL += "SELECT A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,'' AS REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,C.DK AS DEBET,0 AS KREDIT,0 AS DISC FROM TPOTONGNOTASERVICE2 A INNER JOIN TNOTADEBETB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TNOTADEBETA D ON C.VOUCHER=D.VOUCHER WHERE A.SUPP='" + sSupp + "' " + vbCrLf

        End Select

        sSQL += ") T1 " + vbCrLf
        sSQL += ") T2 " + vbCrLf
        sSQL += "GROUP BY T2.CABANG,T2.BUKTI,T2.REF,T2.TGL,T2.JTGL,T2.RELASI,T2.NAMA" + vbCrLf
        ' Documents with SISA exactly 0 are dropped, so settled invoices disappear from the list
        ' and add nothing to the total.
        sSQL += ") T3 WHERE (T3.NETTO-T3.BAYAR)<>0" + vbCrLf

        ' The total form has no ORDER BY because it returns a single aggregate row.
        If Not bTotalHutang Then sSQL += "ORDER BY T3.TGL DESC" + vbCrLf

        Return sSQL
    End Function

End Class
