' Backs a purchase-refund form whose header is stored in TREFUNDBELIA, line items in TREFUNDBELIB
' and serial numbers in TREFUNDBELIC. RefreshData loads one note into the controls and then calls
' RefreshGrid, which binds the detail lines through a shared adapter and command builder.
' LockedControl and setTombol switch the form between browsing and editing. AutoloadPengajuan
' copies the lines and serials of an existing purchase into the current note. DataIsValid checks
' the header before a save. Every query is built as text, and each value placed inside quotes is
' passed through SqlText first.
Imports BELREVEX.CELLULAR
Imports BELREVEX.CELLULAR.myDataGridViewEditingControls
Imports MySql.Data.MySqlClient
Imports DevExpress.Data
Imports DevExpress.Data.Details
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

Partial Public Class frmRefundPembelian
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns an empty string for Nothing; otherwise MySqlHelper.EscapeString escapes quotes and
    ''' backslashes so the value can sit inside a single-quoted SQL literal.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(sValue)
    End Function

    ''' <summary>
    ''' Points each toolbar button at the main form's shared image lists, so the icons depend on the
    ''' image order in those lists.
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
    ''' True gives the browsing state (Add and Table on; Edit, Delete and Save off), and False gives
    ''' the exact reverse.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdTabel.Enabled = bCheck

        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck
    End Sub

    ''' <summary>
    ''' Despite the name, True makes the entry fields and grid editable and False makes them
    ''' read-only. The note number and the looked-up name fields are read-only in both cases.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        txtNota.Properties.ReadOnly = True
        txtRef.Properties.ReadOnly = Not bLocked

        txtToko.Properties.ReadOnly = Not bLocked
        txtToko.Enabled = bLocked
        txtNamaToko.Properties.ReadOnly = True

        dtTgl.Properties.ReadOnly = Not bLocked
        rbTipe.Properties.ReadOnly = Not bLocked
        dTBELI_d.Enabled = bLocked
        dTBELI_s.Properties.ReadOnly = True

        txtNoPengajuan.Properties.ReadOnly = Not bLocked
        txtNoPengajuan.Properties.Buttons(0).Visible = bLocked
        txtSupp.Properties.ReadOnly = Not bLocked
        txtSupp.Properties.Buttons(0).Visible = bLocked
        txtNamaSupp.Properties.ReadOnly = True

        txtKet.Properties.ReadOnly = Not bLocked

        ' Turns editing on or off for every grid column, and the new-item row at the bottom
        ' appears only in the editable state.
        For i = 0 To GridView1.Columns.Count - 1
            GridView1.Columns(i).OptionsColumn.AllowEdit = bLocked
        Next
        If bLocked = False Then
            GridView1.OptionsView.NewItemRowPosition = NewItemRowPosition.None
        Else
            GridView1.OptionsView.NewItemRowPosition = NewItemRowPosition.Bottom
        End If

        ' Always hidden here; only RefreshData shows it again, after this call, when the note is
        ' locked.
        lblLocked.Visible = False

        txtSearch.Properties.ReadOnly = Not bLocked
        PictureEdit1.Properties.ReadOnly = Not bLocked
        PictureEdit2.Properties.ReadOnly = Not bLocked
    End Sub

    ''' <summary>
    ''' Resets every header control and sets the type radio to its first option.
    ''' </summary>
    Private Sub ClearForm()
        txtNota.Text = ""
        txtRef.Text = ""
        txtNamaToko.Text = ""
        txtToko.Text = ""
        dtTgl.Text = ""
        rbTipe.SelectedIndex = 0
        dTBELI_d.Text = ""
        dTBELI_s.Text = ""
        txtNoPengajuan.Text = ""
        txtSupp.Text = ""
        txtNamaSupp.Text = ""
        txtKet.Text = ""
        lblCetak.Text = ""

        ' Reloads the detail grid with an empty key, so only rows whose NO_NOTA is empty can
        ' match; in the usual case this empties the grid.
        RefreshGrid("", "")
    End Sub

    ''' <summary>
    ''' Loads the header row whose NO_NOTA equals sKey. If no row is found, it clears the form
    ''' instead of keeping stale values.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Try
            'STABIL
            sSQL = "SELECT * FROM TREFUNDBELIA WHERE NO_NOTA='" & SqlText(sKey) & "'"
            Dim dsTemp As New DataSet
            dsTemp = GetDataSet("TREFUNDBELIA", sSQL)
            If dsTemp.Tables("TREFUNDBELIA").Rows.Count > 0 Then
                txtNota.Text = dsTemp.Tables("TREFUNDBELIA").Rows(0).Item("NO_NOTA").ToString
                txtRef.Text = dsTemp.Tables("TREFUNDBELIA").Rows(0).Item("REF").ToString

                txtToko.Text = dsTemp.Tables("TREFUNDBELIA").Rows(0).Item("CABANG").ToString
                ' The dates are assigned straight from the row, so a NULL in TGL, TGL_BELI_D or
                ' TGL_BELI_S throws here, and the Catch below shows the message.
                dtTgl.DateTime = dsTemp.Tables("TREFUNDBELIA").Rows(0).Item("TGL")
                dTBELI_d.DateTime = dsTemp.Tables("TREFUNDBELIA").Rows(0).Item("TGL_BELI_D")
                ' The stored TIPE value is used directly as the radio group index.
                rbTipe.SelectedIndex = dsTemp.Tables("TREFUNDBELIA").Rows(0).Item("TIPE")
                dTBELI_s.DateTime = dsTemp.Tables("TREFUNDBELIA").Rows(0).Item("TGL_BELI_S")

                txtNoPengajuan.Text = dsTemp.Tables("TREFUNDBELIA").Rows(0).Item("NO_PENGAJUAN").ToString
                txtSupp.Text = dsTemp.Tables("TREFUNDBELIA").Rows(0).Item("SUPP").ToString
                txtKet.Text = dsTemp.Tables("TREFUNDBELIA").Rows(0).Item("KET").ToString
                lblCetak.Text = dsTemp.Tables("TREFUNDBELIA").Rows(0).Item("ICETAK").ToString

                Dim bLocked As Boolean

                ' The lock label shows when LockTransaksi returns True for this note and date. The
                ' label is display only; it does not set the button states.
                bLocked = LockTransaksi(6, txtNota.Text, dtTgl.DateTime, False, True)
                If bLocked Then
                    lblLocked.Visible = True
                Else
                    lblLocked.Visible = False
                End If

                'SUB
                RefreshGrid(txtNota.Text, "")

                'SYSTEM
                cmdUbah.Enabled = True
                ' Edit and Delete turn on whenever a note loads, whether or not it is locked.
                cmdHapus.Enabled = True

                'KUNCI WILAYAH
                GetAttributToko(dsTemp.Tables("TREFUNDBELIA").Rows(0).Item("CABANG").ToString)
            Else
                'TIDAK ADA DATA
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
            ' With a single branch, the list is limited to the warehouses assigned to the user in
            ' MLOGIN_GD. This only applies when MSYSTEM.MLOGIN_GD is "0" and the user has no
            ' GD='SG' row; otherwise all eligible warehouses are shown.
            If bMultiCabang = False Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlText(sUserName) & "'") = False Then
                        sSQL = sSQL & "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlText(sUserName) & "')"
                    End If
                End If
            Else
                ' With several branches, the list is filtered by the branch typed on the form when
                ' bAdaToko is set, and by the session branch sToko otherwise.
                If bAdaToko Then
                    sSQL = sSQL & "AND CABANG='" & SqlText(txtToko.Text) & "' "
                Else
                    sSQL = sSQL & "AND CABANG='" & SqlText(sToko) & "' "
                End If
            End If

            Dim dsTemp As New DataSet
            Dim sdaTemp As MySqlDataAdapter
            Dim bsTemp As BindingSource

            sdaTemp = New MySqlDataAdapter(sSQL, CN)
            sdaTemp.Fill(dsTemp, "GD")
            bsTemp = New BindingSource(dsTemp, "GD")
            ' The columns are cleared before they are added again, so repeated calls do not stack
            ' duplicate lookup columns.
            repLookGD.Columns.Clear()
            repLookGD.DataSource = bsTemp
            repLookGD.DisplayMember = "GD"
            repLookGD.ValueMember = "GD"

            repLookGD.PopupWidth = 450
            With repLookGD.Columns
                .Add(New LookUpColumnInfo("GD", 100, "Gudang"))
                .Add(New LookUpColumnInfo("NAMA", 350, "Nama"))
            End With

            ' Typing in the lookup completes against column 0, the warehouse code.
            repLookGD.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            repLookGD.AutoSearchColumnIndex = 0

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rebinds the detail grid to the lines of note sKey, in RECNUM order. sSearch is inserted
    ''' verbatim after the key condition, so a caller must pass a fragment that begins with AND, or
    ''' an empty string.
    ''' </summary>
    Public Sub RefreshGrid(ByVal sKey As String, Optional ByVal sSearch As String = "")
        Try
            daTrading = New MySqlDataAdapter("SELECT * FROM TREFUNDBELIB WHERE NO_NOTA='" & SqlText(sKey) & "' " & sSearch & " ORDER BY RECNUM", CN)
            ' The command builder derives INSERT, UPDATE and DELETE commands from this SELECT, so
            ' that daTrading can later write the grid's edits back. This requires the selected
            ' columns to include a key.
            cbTrading = New MySqlCommandBuilder(daTrading)
            dtTrading = New DataTable
            daTrading.Fill(dtTrading)
            grdGrid.DataSource = dtTrading
            ' Restores the focus to the row index stored in iLastRow, so the position survives a
            ' reload.
            GridView1.FocusedRowHandle = iLastRow

            ' If no row is focused, the RECNUM lookup yields Nothing and ToString throws. The
            ' inner Catch absorbs that, so the serial grid is simply left as it was.
            Try
                RefreshGridSN(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString)
            Catch ex As Exception

            End Try

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Copies each line of purchase txtNoPengajuan from TBELIB into TREFUNDBELIB under the current
    ''' note, then copies that line's serials and updates their status. Any exception is absorbed
    ''' silently, and rows already inserted stay in the database.
    ''' </summary>
    Private Sub AutoloadPengajuan()
        Try
            sSQL = "SELECT * FROM TBELIB WHERE NO_FAKTUR='" & SqlText(txtNoPengajuan.Text) & "'"
            Dim dsTemp As New DataSet
            dsTemp = GetDataSet("REFUND", sSQL)
            If dsTemp.Tables("REFUND").Rows.Count > 0 Then
                For i = 0 To dsTemp.Tables("REFUND").Rows.Count - 1
                    ' FAKTUR is stored empty. The purchase price goes into HARGA_LAMA, while HARGA
                    ' and TOTAL start at 0 for the user to fill.
                    sSQL = "INSERT INTO TREFUNDBELIB(NO_NOTA,FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,HARGA_LAMA,HARGA,TOTAL,INPOS) VALUES (" & vbCrLf
                    sSQL = sSQL & "'" & SqlText(txtNota.Text) & "','',"& vbCrLf
                    sSQL = sSQL & "'" & SqlText(dsTemp.Tables("REFUND").Rows(i).Item("KLP").ToString) & "','" & SqlText(dsTemp.Tables("REFUND").Rows(i).Item("KODE").ToString) & "'," & vbCrLf
                    sSQL = sSQL & "'" & SqlText(dsTemp.Tables("REFUND").Rows(i).Item("TRACKING").ToString) & "','" & SqlText(dsTemp.Tables("REFUND").Rows(i).Item("NAMA").ToString) & "'," & vbCrLf
                    sSQL = sSQL & "'" & SqlText(dsTemp.Tables("REFUND").Rows(i).Item("GD").ToString) & "'," & CInt(dsTemp.Tables("REFUND").Rows(i).Item("QTY")) & "," & vbCrLf
                    sSQL = sSQL & "'" & SqlText(dsTemp.Tables("REFUND").Rows(i).Item("SATUAN").ToString) & "'," & CDbl(dsTemp.Tables("REFUND").Rows(i).Item("HARGA")) & ",0,0," & vbCrLf
                    ' INPOS for the line is computed from the "KLP.KODE" pair, for example "A.001"
                    ' when KLP is A and KODE is 001.
                    sSQL = sSQL & "'" & SqlText(GetINPOS(dsTemp.Tables("REFUND").Rows(i).Item("KLP").ToString & "." & dsTemp.Tables("REFUND").Rows(i).Item("KODE").ToString)) & "') " & vbCrLf
                    ExecuteSQL(sSQL)

                    'START :: SERIAL NUMBER
                    sSQL = "SELECT B.*,C.SN,B.GD AS GD_SN FROM TBELIB B INNER JOIN TBELIC C ON B.NO_FAKTUR=C.NO_FAKTUR AND B.RECNUM=C.RECNUM_BARANG WHERE B.NO_FAKTUR='" & SqlText(txtNoPengajuan.Text) & "' AND B.RECNUM='" & SqlText(dsTemp.Tables("REFUND").Rows(i).Item("RECNUM").ToString) & "'"
                    ' The serials are taken from TBELIC rows joined to this purchase line through
                    ' RECNUM_BARANG = RECNUM.
                    Dim dsTempSN As New DataSet
                    dsTempSN = GetDataSet("REFUND", sSQL)
                    If dsTempSN.Tables("REFUND").Rows.Count > 0 Then
                        For j = 0 To dsTempSN.Tables("REFUND").Rows.Count - 1
                            Dim sKSG = dsTempSN.Tables("REFUND").Rows(j).Item("KLP").ToString
                            Dim sKode = dsTempSN.Tables("REFUND").Rows(j).Item("KODE").ToString
                            Dim sLokasi = ""
                            Dim sSN = dsTempSN.Tables("REFUND").Rows(j).Item("SN").ToString
                            Dim sGD_SN = dsTempSN.Tables("REFUND").Rows(j).Item("GD_SN").ToString
                            ' The serial rows are linked to the highest RECNUM in TREFUNDBELIB.
                            ' This relies on the line inserted just above being the newest row, so
                            ' the line insert must come before the serial inserts.
                            Dim sRECNUM = GetFieldValue("TREFUNDBELIB", "", "MAX(RECNUM)", "").ToString
                            Dim sINPOS_A As String = GetINPOS(sSN)

                            ' DOE stores the current time of the insert, while the status update
                            ' below uses the form's transaction date.
                            sSQL = "INSERT INTO TREFUNDBELIC(RECNUM_BARANG,NO_NOTA,KLP,KODE,SN,GD,DOE,INPOS) VALUES (" & vbCrLf
                            sSQL = sSQL & "'" & SqlText(sRECNUM) & "','" & SqlText(txtNota.Text) & "','" & SqlText(sKSG) & "','" & SqlText(sKode) & "','" & SqlText(sSN) & "','" & SqlText(sGD_SN) & "','" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "','" & SqlText(sINPOS_A) & "') " & vbCrLf

                            ExecuteSQL(sSQL)

                            'LANGSUNG IN
                            sSQL = "UPDATE STATUS_SN SET MK='M',INPOS='" & SqlText(sINPOS_A) & "',JFORM='I',NFORM='Refund Pembelian',BUKTI='" & SqlText(snNota) & "',REF='" & SqlText(txtRef.Text) & "',"
                            ' Marks the serial with MK='M' and JFORM='I'. It records the form's
                            ' reference, date, supplier and note, along with snNota as BUKTI and
                            ' snHarga, which is written in invariant culture so the decimal point
                            ' survives.
                            sSQL = sSQL & "TGL='" & dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',RELASI='" & SqlText(txtSupp.Text) & "',NRELASI='" & SqlText(txtNamaSupp.Text) & "',"
                            sSQL = sSQL & "HARGA=" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",KET='" & SqlText(txtKet.Text) & "' WHERE SN='" & SqlText(sSN) & "'"
                            ExecuteSQL(sSQL)
                        Next
                    Else

                    End If
                    'END :: SERIAL NUMBER

                Next
            Else

            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Checks the header before a save. It returns True only when every check passes. On an
    ''' exception it shows the error and returns the default, False.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            '===TRIAL===
            If bTrial Then
                ' In trial mode the save is blocked once the stored note count exceeds 1500.
                sSQL = "SELECT COUNT(NO_NOTA) AS JUMLAH FROM TREFUNDBELIA"
                Dim dsTemp As New DataSet
                dsTemp = GetDataSet("TREFUNDBELIA", sSQL)
                If CDbl(dsTemp.Tables("TREFUNDBELIA").Rows(0).Item("JUMLAH")) > 1500 Then
                    MsgBox("Ini adalah program trial. Semua transaksi hanya dibatasi sampai 1500 transaksi saja.")
                    Return False
                End If
            End If
            '===TRIAL===

            '===OTORITAS AUTO REFUND PEMBELIAN===
            If txtNoPengajuan.Text = "" Then
            Else
                ' The purchase number is optional, but when it is filled in it must exist in
                ' TBELIA.
                If bValidFieldValue("TBELIA", "NO_FAKTUR='" & SqlText(txtNoPengajuan.Text) & "'") = False Then
                    MsgBox("Salah pengisian di kolom dari pembelian.", vbOKOnly + vbInformation, "Pesan")
                    txtNoPengajuan.Focus()
                    Return False
                End If
            End If
            If txtSupp.Text = "" Then
                MsgBox("Supplier tidak boleh kosong.", vbOKOnly + vbInformation, "Pesan")
                txtSupp.Focus()
                Return False
            End If
            If bValidFieldValue("MSUPPLIER", "KODE='" & SqlText(txtSupp.Text) & "'") = False Then
                MsgBox("Salah pengisian di kolom Supplier.", vbOKOnly + vbInformation, "Pesan")
                txtSupp.Focus()
                Return False
            End If
            If bAdaToko Then
                If txtToko.Text = "" Then
                    MsgBox("Cabang tidak boleh kosong.", vbOKOnly + vbInformation, "Pesan")
                    txtToko.Focus()
                    Return False
                End If
                ' The head-office code sTokoPusat is accepted without being looked up in MCABANG.
                If txtToko.Text <> sTokoPusat Then
                    If bValidFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'") = False Then
                        MsgBox("Salah pengisian di kolom toko.", vbOKOnly + vbInformation, "Pesan")
                        txtToko.Focus()
                        Return False
                    End If
                End If
            End If
            '===OTORITAS AUTO REFUND PEMBELIAN===

            '===VALIDASI TANGGAL MUNDUR===
            If dtTgl.DateTime > Now Then
                ' The date check runs before the backdating rules, so a future date is always
                ' rejected.
                MsgBox("Invalid Periode. Tanggal tidak bisa lebih besar dari tanggal hari ini.", vbOKOnly + vbInformation, "Pesan")
                dtTgl.Focus()
                Return False
            End If
            ' MUNDUR_TGL sets how far back the date may go. A value of n above 0 allows n-1 days
            ' back, so 1 means today only and 3 allows, for example, the 20th when today is the
            ' 22nd. A value of 0 or below skips the check.
            Dim iMundur = CInt(GetFieldValue("MSYSTEM", "", "MUNDUR_TGL", ""))
            If iMundur = 1 Then
                ' Decrementing to 0 here also keeps the next block from running for the value 1.
                iMundur -= 1
                If Not bEdit Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Date.Now) > iMundur Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal hari ini.", vbOKOnly + vbInformation, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                Else
                    ' When editing, the limit is measured from the note's stored TGL_INPUT rather
                    ' than from today.
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, CDate(GetFieldValue("TREFUNDBELIA", "NO_NOTA='" & SqlText(txtNota.Text) & "'", "TGL_INPUT", ""))) > iMundur Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal input faktur.", vbOKOnly + vbInformation, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                End If
            End If
            ' Reached for setting values of 2 or more. DateDiff counts calendar-day boundaries, so
            ' the time of day does not matter.
            If iMundur > 1 Then
                iMundur -= 1
                If Not bEdit Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Date.Now) > iMundur Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & iMundur & "hari (H-" & iMundur & "), dari tanggal hari ini.", vbOKOnly + vbInformation, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                Else
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, CDate(GetFieldValue("TREFUNDBELIA", "NO_NOTA='" & SqlText(txtNota.Text) & "'", "TGL_INPUT", ""))) > iMundur Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & iMundur & "hari (H-" & iMundur & "), dari tanggal input faktur.", vbOKOnly + vbInformation, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                End If
            End If
            '===VALIDASI TANGGAL MUNDUR===

            DataIsValid = True
        Catch ex As Exception
            ' Exit Function leaves the return value at its default, so the save is refused.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
            Exit Function
        End Try
    End Function
End Class
