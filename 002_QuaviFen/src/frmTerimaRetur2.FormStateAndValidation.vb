' Runs the entry form for TTERIMARETUR2A headers and their TTERIMARETUR2B detail rows. RefreshData
' loads a header by NO_FAKTUR and then calls RefreshGrid for the detail rows, while ClearForm
' empties the controls and reloads an empty grid. setTombol and LockedControl switch the form
' between browsing and editing by toggling toolbar buttons, read-only flags and grid editing.
' DataIsValid checks MSYSTEM settings, supplier, branch and date before SimpanData writes the
' header. Several methods write the shared form-level sSQL string and the daTrading/dtTrading
' adapter and table, so each call replaces what the previous one left there.
Imports BELREVEX.Cellular
Imports BELREVEX.CrystalReportHelper
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports System
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class frmTerimaRetur2
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Images come from the main form's shared image lists by fixed index, so reordering those
    ''' lists changes the icons here.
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

        SimpleButton10.ImageList = frmUtama.ImageEditForm
        SimpleButton10.ImageIndex = 0
        SimpleButton11.ImageList = frmUtama.ImageEditForm
        SimpleButton11.ImageIndex = 1
        SimpleButton12.ImageList = frmUtama.ImageEditForm
        SimpleButton12.ImageIndex = 2
    End Sub
    ''' <summary>
    ''' True sets the browsing state, with add and table list enabled and edit, delete and save
    ''' disabled; False sets the reverse for an open entry.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdTabel.Enabled = bCheck
        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck
    End Sub
    ''' <summary>
    ''' True makes the entry fields and every grid column editable and adds a new-item row at the
    ''' grid bottom; False makes them read-only and removes that row. The document number, name
    ''' fields, due date and print counter stay read-only either way, and the supplier lookup button
    ''' shows only when True.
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

        For i As Integer = 0 To GridView1.Columns.Count - 1
            GridView1.Columns(i).OptionsColumn.AllowEdit = bLocked
        Next

        If Not bLocked Then
            GridView1.OptionsView.NewItemRowPosition = NewItemRowPosition.None
        Else
            GridView1.OptionsView.NewItemRowPosition = NewItemRowPosition.Bottom
        End If

        ' RefreshData shows this label again when LockTransaksi reports the loaded document as
        ' locked.
        lblLocked.Visible = False
        lblCetak.Properties.ReadOnly = True

        txtSearch.Properties.ReadOnly = Not bLocked
        PictureEdit1.Properties.ReadOnly = Not bLocked
        PictureEdit2.Properties.ReadOnly = Not bLocked
    End Sub
    Private Sub LockedHeader(ByVal bLocked As Boolean)

    End Sub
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
        lblCetak.Text = ""

        ' An empty key reloads the grid with rows whose NO_FAKTUR is empty, and RefreshGrid also
        ' recomputes txtTotal for the now-empty document number.
        RefreshGrid("", "")
    End Sub
    ''' <summary>
    ''' Writes the header: a new document gets its user and input time, a saved one its editing
    ''' user.
    ''' </summary>
    Private Sub SimpanData()
        ' The branch written is txtToko when bAdaToko is set and the form-level sToko otherwise;
        ' NETTO takes txtTotal, which RefreshGrid recomputes from the stored detail rows.
        ServiceSQL.Simpan("TTERIMARETUR2A", "NO_FAKTUR", txtFaktur.Text, New Dictionary(Of String, Object) From {
            {"CABANG", If(bAdaToko, txtToko.Text, sToko)}, {"REF", txtRef.Text}, {"TGL", dtTgl.DateTime},
            {"TGL2", dtTgl2.DateTime}, {"TERM", txtTerm.Value}, {"JTGL", dtJTGL.DateTime},
            {"SUPP", txtSupp.Text}, {"KET", txtKet.Text}, {"NETTO", txtTotal.Value}},
            Function() New Dictionary(Of String, Object) From {{"USER_NAME", sUserName}, {"TGL_INPUT", Now}},
            New Dictionary(Of String, Object) From {{"USER_EDIT", sUserName}})
    End Sub
    ''' <summary>
    ''' Only the first matching header row is used. CDate and CInt on the date and term columns
    ''' throw on a null value, and that exception ends in the message box below.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Try
            sSQL = "SELECT * FROM TTERIMARETUR2A WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(sKey) & "'"
            Dim DsHdr As New DataSet
            DsHdr = GetDataSet("TTERIMARETUR2A", sSQL)

            If DsHdr.Tables("TTERIMARETUR2A").Rows.Count > 0 Then
                txtFaktur.Text = DsHdr.Tables("TTERIMARETUR2A").Rows(0).Item("NO_FAKTUR").ToString
                txtRef.Text = DsHdr.Tables("TTERIMARETUR2A").Rows(0).Item("REF").ToString
                txtToko.Text = DsHdr.Tables("TTERIMARETUR2A").Rows(0).Item("CABANG").ToString
                dtTgl.DateTime = CDate(DsHdr.Tables("TTERIMARETUR2A").Rows(0).Item("TGL"))
                dtTgl2.DateTime = CDate(DsHdr.Tables("TTERIMARETUR2A").Rows(0).Item("TGL2"))
                txtTerm.Value = CInt(DsHdr.Tables("TTERIMARETUR2A").Rows(0).Item("TERM"))
                dtJTGL.DateTime = CDate(DsHdr.Tables("TTERIMARETUR2A").Rows(0).Item("JTGL"))
                txtSupp.Text = DsHdr.Tables("TTERIMARETUR2A").Rows(0).Item("SUPP").ToString
                txtKet.Text = DsHdr.Tables("TTERIMARETUR2A").Rows(0).Item("KET").ToString
                lblCetak.Text = DsHdr.Tables("TTERIMARETUR2A").Rows(0).Item("ICETAK").ToString
                ' LockTransaksi gets the fixed code 15 with the number and date; a True result
                ' only shows the label and leaves the buttons unchanged.
                If LockTransaksi(15, txtFaktur.Text, dtTgl.DateTime, False, True) Then
                    lblLocked.Visible = True
                Else
                    lblLocked.Visible = False
                End If
                RefreshGrid(txtFaktur.Text, "")

                ' Edit and delete become available once a stored document is shown; an unknown key
                ' clears the form instead.
                cmdUbah.Enabled = True
                cmdHapus.Enabled = True
                Call GetAttributToko(DsHdr.Tables("TTERIMARETUR2A").Rows(0).Item("CABANG").ToString)
            Else
                Call ClearForm()
            End If
        Catch myerror As Exception
            MsgBox(myerror.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Fills the grid's warehouse lookup. Warehouses with TIPE '1' are excluded, and a null TIPE
    ''' counts as '0'. ADMINISTRATOR sees all the others.
    ''' </summary>
    Private Sub SetLookUpGD()
        Try
            sSQL = "SELECT KODE AS GD,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "

            If sUserName.ToUpper <> "ADMINISTRATOR" Then
                ' In single-branch mode, when MSYSTEM.MLOGIN_GD is '0' and the user has no
                ' MLOGIN_GD row for GD 'SG', the list is limited to the user's warehouses in
                ' MLOGIN_GD. Multi-branch mode without bAdaToko limits it to the branch in sToko.
                If Not bMultiCabang Then
                    If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                        If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & MySqlHelper.EscapeString(sUserName) & "'") Then
                            sSQL &= "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & MySqlHelper.EscapeString(sUserName) & "')"
                        End If
                    End If
                Else
                    If Not bAdaToko Then
                        sSQL &= "AND CABANG='" & MySqlHelper.EscapeString(sToko) & "' "
                    End If
                End If
            End If

            Dim iDs As New DataSet
            Dim iDA As New MySqlDataAdapter(sSQL, CN)
            iDA.Fill(iDs, "GD")
            Dim bs As New BindingSource(iDs, "GD")

            ' Clearing first keeps repeated calls from stacking duplicate Gudang/Nama columns.
            repLookGD.Columns.Clear()

            repLookGD.DataSource = bs
            repLookGD.DisplayMember = "GD"
            repLookGD.ValueMember = "GD"
            repLookGD.PopupWidth = 450

            With repLookGD.Columns
                .Add(New LookUpColumnInfo("GD", 100, "Gudang"))
                .Add(New LookUpColumnInfo("NAMA", 350, "Nama"))
            End With
            ' Autocomplete searches column 0, the warehouse code, which is both the shown and the
            ' stored value.
            repLookGD.SearchMode = SearchMode.AutoComplete
            repLookGD.AutoSearchColumnIndex = 0
        Catch myerror As Exception
            MsgBox(myerror.Message)
        End Try
    End Sub
    ''' <summary>
    ''' sSearch is inserted verbatim after the NO_FAKTUR condition, so callers pass an empty string
    ''' or a fragment beginning with AND.
    ''' </summary>
    Sub RefreshGrid(ByVal sKey As String, Optional sSearch As String = "")
        Try
            daTrading = New MySqlDataAdapter("SELECT * FROM TTERIMARETUR2B WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(sKey) & "' " & sSearch & " ORDER BY RECNUM", CN)
            ' The command builder derives insert, update and delete commands from the SELECT, so
            ' edits to dtTrading can be written back through daTrading.
            cbTrading = New MySqlCommandBuilder(daTrading)
            dtTrading = New DataTable
            daTrading.Fill(dtTrading)

            grdGrid.DataSource = dtTrading

            GridView1.FocusedRowHandle = CInt(iLastRow)

            ' The total is summed from the stored rows for txtFaktur, not from dtTrading, and then
            ' written to the header's NETTO; for example, TOTAL values 150 and 250 give 400, and
            ' no rows give 0 through IFNULL.
            txtTotal.Value = CDbl(GetFieldValue("TTERIMARETUR2B", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'", "IFNULL(SUM(TOTAL),0)", ""))
            ' InvariantCulture keeps a dot as the decimal separator in the SQL text whatever the
            ' regional setting.
            ExecuteSQL("UPDATE TTERIMARETUR2A SET NETTO=" & txtTotal.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'")

        Catch myerror As Exception
            MsgBox(myerror.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds, stores in sSQL and returns a query of open payables for the supplier code in
    ''' txtSupp. With bTotalHutang it yields one summed SISA with no ordering; otherwise it yields
    ''' one row per document, newest first.
    ''' </summary>
    Private Function QueryPiutang(Optional bTotalHutang As Boolean = False) As String
        If Not bTotalHutang Then
            ' For example, NETTO 500, BAYAR 200 and DISC 50 give BAYAR 250 and SISA 250.
            sSQL = "SELECT T3.TIPE,T3.NAMA AS RELASI,T3.BUKTI AS NO_FAKTUR,T3.NETTO,(T3.BAYAR + T3.DISC) AS BAYAR,T3.TGL,T3.JTGL,(T3.NETTO-(T3.BAYAR+T3.DISC)) AS SISA FROM(" & vbCrLf
        Else
            sSQL = "SELECT IFNULL(SUM(T3.NETTO-(T3.BAYAR+T3.DISC)),0) AS SISA FROM(" & vbCrLf
        End If

        ' This layer renames SUPP to RELASI and looks up the supplier name, so the outer WHERE
        ' filters on the code while the outer SELECT shows the name under RELASI.
        sSQL &= "SELECT T1.TIPE,T1.CABANG,T1.NO_FAKTUR AS BUKTI,T1.REF,T1.TGL,T1.JTGL,T1.SUPP AS RELASI,(SELECT NAMA FROM MSUPPLIER WHERE KODE=T1.SUPP) AS NAMA,T1.NETTO,T1.BAYAR,T1.DISC FROM (" & vbCrLf

        ' Opening balances match payments on both document number and supplier, while the other
        ' branches match on document number only.
        sSQL &= "Select DISTINCT 'Hutang' AS TIPE,A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.SALDO AS NETTO,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.DISC,0)) AS DISC FROM THUTANGDAGANGAWAL A LEFT JOIN TPEMBAYARANB B ON A.NO_FAKTUR=B.NO_FAKTUR AND A.SUPP=B.SUPP " & vbCrLf
        sSQL &= "GROUP BY A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.SALDO" & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf

        ' The text after -- is an SQL comment ending at the vbCrLf, so no TERM filter applies to
        ' this branch or the next one.
        sSQL &= "Select DISTINCT 'Hutang' AS TIPE,A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.DISC,0)) AS DISC FROM TTERIMARETUR2A A LEFT JOIN TPEMBAYARANB B ON A.NO_FAKTUR=B.NO_FAKTUR -- WHERE A.TERM>0" & vbCrLf
        sSQL &= "GROUP BY A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf

        ' Purchase returns enter with negated NETTO, and their TNOTADEBETB amounts count as
        ' payment with zero discount.
        sSQL &= "SELECT DISTINCT 'Hutang' AS TIPE,A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,(-1 * A.NETTO) AS NETTO,SUM(IFNULL(B.DK,0)) AS BAYAR,0 AS DISC FROM TRETURBELIA A LEFT JOIN TNOTADEBETB B ON A.NO_FAKTUR=B.NO_FAKTUR -- WHERE A.TERM>0" & vbCrLf
        sSQL &= "GROUP BY A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf

        ' This negates the price difference HARGA_LAMA - HARGA; for example, 100 and 30 give -70.
        sSQL &= "Select DISTINCT 'Hutang' AS TIPE,A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_NOTA AS NO_FAKTUR,A.REF,(-1 * (C.HARGA_LAMA-C.HARGA)) AS NETTO,SUM(IFNULL(B.DK,0)) AS BAYAR,0 AS DISC FROM TREFUNDBELIA A LEFT JOIN TREFUNDBELIB C ON A.NO_NOTA=C.NO_NOTA LEFT JOIN TNOTADEBETB B ON A.NO_NOTA=B.NO_FAKTUR" & vbCrLf
        ' Grouping on both prices gives each distinct old/new price pair of a refund note its own
        ' row, and the due date is the note date.
        sSQL &= "GROUP BY A.CABANG,A.SUPP,A.TGL,A.NO_NOTA,A.REF,C.HARGA_LAMA,C.HARGA" & vbCrLf

        sSQL &= ") T1 " & vbCrLf

        sSQL &= ") T3" & vbCrLf
        ' Only documents whose payments plus discount are still below NETTO count as open.
        sSQL &= "WHERE T3.BAYAR+T3.DISC<T3.NETTO" & vbCrLf
        sSQL &= "AND T3.RELASI='" & MySqlHelper.EscapeString(txtSupp.Text) & "' " & vbCrLf

        If Not bTotalHutang Then sSQL &= "ORDER BY T3.TGL DESC" & vbCrLf

        Return sSQL
    End Function
    ''' <summary>
    ''' At the first failed check it shows a message, focuses the offending field and returns False.
    ''' After an exception it shows the message and falls out of the Try, which returns the default
    ''' False.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            '============= pengecekan pada versi Trial
            If bTrial = True Then
                sSQL = "SELECT COUNT(NO_FAKTUR) AS JUMLAH FROM TTERIMARETUR2A"
                Dim myDataSet As New DataSet
                myDataSet = GetDataSet("TTERIMARETUR2A", sSQL)
                ' Saving is blocked once the table already holds more than 1500 documents.
                If CDbl(myDataSet.Tables("TTERIMARETUR2A").Rows(0).Item("JUMLAH")) > 1500 Then
                    MsgBox("Ini adalah program trial. Semua transaksi hanya dibatasi sampai 1500 transaksi saja.")
                    Return False
                End If
            End If
            '============== END =============
            If Not bEdit Then
                ' When MSYSTEM.DUPLIKAT_REFTERIMASERVICE is '1', a new document's non-empty Ref
                ' must not exist yet.
                If GetFieldValue("MSYSTEM", "", "DUPLIKAT_REFTERIMASERVICE", "").ToString = "1" Then
                    If Not txtRef.Text = "" Then
                        If bValidFieldValue("TTERIMARETUR2A", "REF='" & MySqlHelper.EscapeString(txtRef.Text) & "'") Then
                            MsgBox("Ref. duplikat", MsgBoxStyle.Information, "Pesan")
                            txtRef.Focus()
                            Return False
                        End If
                    End If
                End If
            Else
                ' When editing, the check runs only if the Ref differs from the one stored for
                ' this document, so a document keeping its own Ref passes.
                If GetFieldValue("MSYSTEM", "", "DUPLIKAT_REFTERIMASERVICE", "").ToString = "1" Then
                    If Not txtRef.Text = GetFieldValue("TTERIMARETUR2A", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'", "REF", "").ToString Then
                        If bValidFieldValue("TTERIMARETUR2A", "REF='" & MySqlHelper.EscapeString(txtRef.Text) & "'") Then
                            MsgBox("Ref. duplikat", MsgBoxStyle.Information, "Pesan")
                            txtRef.Focus()
                            Return False
                        End If
                    End If
                End If
            End If
            If txtSupp.Text = "" Then
                MsgBox("Supplier tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtSupp.Focus()
                Return False
            Else
                If Not bValidFieldValue("MSUPPLIER", "KODE='" & MySqlHelper.EscapeString(txtSupp.Text) & "'") Then
                    MsgBox("Salah pengisian di kolom Supplier.", MsgBoxStyle.Information, "Pesan")
                    txtSupp.Focus()
                    Return False
                End If
            End If

            ' A branch is required only with bAdaToko, and the head-office code in sTokoPusat is
            ' accepted without an MCABANG lookup.
            If bAdaToko Then
                If txtToko.Text = "" Then
                    MsgBox("Cabang tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                    txtToko.Focus()
                    Return False
                Else
                    If txtToko.Text <> sTokoPusat Then
                        If Not bValidFieldValue("MCABANG", "KODE='" & MySqlHelper.EscapeString(txtToko.Text) & "'") Then
                            MsgBox("Salah pengisian di kolom toko.", MsgBoxStyle.Information, "Pesan")
                            txtToko.Focus()
                            Return False
                        End If
                    End If
                End If
            End If

            ' The comparison includes the time of day, so any moment after now is rejected.
            If dtTgl.DateTime > Now Then
                MsgBox("Invalid Periode. Tanggal tidak bisa lebih besar dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                dtTgl.Focus()
                Return False
            End If

            ' MUNDUR_TGL limits how far back the date may go, in whole days before today for a new
            ' document or before the stored TGL_INPUT when editing. A value of 1 becomes 0,
            ' allowing no earlier day; a larger n allows n-1 days, so 3 accepts two days back and
            ' rejects three. Values of 0 or below skip both checks.
            Dim iMundurTgl As Integer = GetFieldValue("MSYSTEM", "", "MUNDUR_TGL", "")
            If iMundurTgl = 1 Then
                iMundurTgl -= 1
                If Not bEdit Then ' Jika Faktur Baru 
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Now) > iMundurTgl Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                Else ' Edit Faktur
                    Dim dTglAwal As Date = GetFieldValue("TTERIMARETUR2A", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'", "TGL_INPUT", "")
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, dTglAwal) > iMundurTgl Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                End If
            End If

            ' The first block turns 1 into 0, so it and this block never both run. The message
            ' shows the already reduced count.
            If iMundurTgl > 1 Then
                iMundurTgl -= 1
                If Not bEdit Then ' Jika Faktur Baru 
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Now) > iMundurTgl Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & iMundurTgl & "hari (H-" & iMundurTgl & "), dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                Else ' Edit Faktur
                    Dim dTglAwal As Date = GetFieldValue("TTERIMARETUR2A", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'", "TGL_INPUT", "")
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, dTglAwal) > iMundurTgl Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & iMundurTgl & "hari (H-" & iMundurTgl & "), dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                End If
            End If

            Return True
        Catch myerror As Exception
            MsgBox(myerror.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        End Try
    End Function
End Class
