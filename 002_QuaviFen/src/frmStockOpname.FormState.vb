' Supports a stock-opname (stock count) form: it switches the screen between browse and edit
' modes, loads a saved document, validates the header before saving and cancels editing.
' RefreshData reads one header row from TSTOCKOPNAMEA and then calls RefreshGrid, which binds the
' two detail tables TSTOCKOPNAMEC and TSTOCKOPNAMEB to their grids by the same NO_FAKTUR.
' setTombol and LockedControl are used together with opposite arguments: setTombol(True) with
' LockedControl(False) gives browse mode. The methods share form-level state such as bEdit, sSQL,
' iLastRow and the data adapters. DataIsValid reads bEdit to pick which back-dating rule to apply.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls

Partial Public Class frmStockOpname
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Every toolbar button takes its image from the main form's shared ImageList, using a fixed
    ''' index per button.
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
    ''' True gives browse mode, where Add and Table are enabled and Edit, Delete and Save are
    ''' disabled. False gives the reverse, for while a document is being entered or changed.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdTabel.Enabled = bCheck
        cmdUbah.Enabled = (Not bCheck)
        cmdHapus.Enabled = (Not bCheck)
        cmdSimpan.Enabled = (Not bCheck)
    End Sub

    ''' <summary>
    ''' Despite the parameter name, True makes the header fields and grid columns editable, because
    ''' ReadOnly is set to Not bLocked. False makes them read-only. The document number stays
    ''' read-only in both modes.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        Dim iC As Integer
        txtFaktur.Properties.ReadOnly = True
        txtRef.Properties.ReadOnly = (Not bLocked)
        dtTgl.Properties.ReadOnly = (Not bLocked)
        cboTipeGudang.Properties.ReadOnly = (Not bLocked)
        txtGD.Properties.ReadOnly = (Not bLocked)
        ' The lookup button on the warehouse field is shown only when editing is allowed.
        txtGD.Properties.Buttons(0).Visible = bLocked
        cmdProses.Enabled = bLocked
        cmdUploadExcel.Enabled = bLocked

        For iC = 0 To GridView1.Columns.Count - 1
            GridView1.Columns(iC).OptionsColumn.AllowEdit = bLocked
        Next
        ' The blank new-item row at the bottom of the grid appears only in editable mode, so rows
        ' cannot be added while browsing.
        If bLocked = False Then
            GridView1.OptionsView.NewItemRowPosition = NewItemRowPosition.None
        Else
            GridView1.OptionsView.NewItemRowPosition = NewItemRowPosition.Bottom
        End If
    End Sub

    ''' <summary>
    ''' Resets the header fields, with the warehouse type going back to its first entry. Calling
    ''' RefreshGrid with an empty key rebinds both grids to rows whose NO_FAKTUR is empty.
    ''' </summary>
    Private Sub ClearForm()
        txtFaktur.Text = ""
        txtRef.Text = ""
        dtTgl.Text = ""
        lblCetak.Text = ""
        cboTipeGudang.SelectedIndex = 0
        txtGD.Text = ""
        RefreshGrid("")
    End Sub

    Private Sub RefreshData(ByVal sKey As String)
        Try
            ' The key is escaped, and Nothing is turned into an empty string before it is placed
            ' in the quoted filter.
            sSQL = "SELECT * FROM TSTOCKOPNAMEA WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(If(sKey, "")) & "'"
            Dim ds As New DataSet
            ds = GetDataSet("TSTOCKOPNAMEA", sSQL)
            If ds.Tables("TSTOCKOPNAMEA").Rows.Count > 0 Then
                ' A found header switches the form to edit semantics. If no row is found,
                ' ClearForm runs and bEdit is left as it was.
                bEdit = True
                txtFaktur.Text = ds.Tables("TSTOCKOPNAMEA").Rows(0).Item("NO_FAKTUR").ToString
                txtRef.Text = ds.Tables("TSTOCKOPNAMEA").Rows(0).Item("REF").ToString
                dtTgl.DateTime = CDate(ds.Tables("TSTOCKOPNAMEA").Rows(0).Item("TGL"))
                lblCetak.Text = ds.Tables("TSTOCKOPNAMEA").Rows(0).Item("ICETAK").ToString
                ' TIPE_GD is stored as the combo box index, so the stored value must fall within
                ' the list's range.
                cboTipeGudang.SelectedIndex = CInt(ds.Tables("TSTOCKOPNAMEA").Rows(0).Item("TIPE_GD"))
                txtGD.Text = ds.Tables("TSTOCKOPNAMEA").Rows(0).Item("GD").ToString
                RefreshGrid(txtFaktur.Text)

                cmdUbah.Enabled = True
                cmdHapus.Enabled = True
                txtToko.Text = ds.Tables("TSTOCKOPNAMEA").Rows(0).Item("CABANG").ToString
                ' The branch code is shown in txtToko and also passed to GetAttributToko.
                GetAttributToko(ds.Tables("TSTOCKOPNAMEA").Rows(0).Item("CABANG").ToString)
            Else
                ClearForm()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Loads two detail tables for the same document, each ordered by RECNUM. The optional sSearch
    ''' text is appended right after the NO_FAKTUR condition, so it must begin with a connector such
    ''' as AND.
    ''' </summary>
    Public Sub RefreshGrid(ByVal sKey As String, Optional ByVal sSearch As String = "")
        Try
            daTrading = New MySqlDataAdapter("SELECT * FROM TSTOCKOPNAMEC WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(If(sKey, "")) & "' " & sSearch & " ORDER BY RECNUM", CN)
            ' The command builder lets daTrading generate insert, update and delete commands from
            ' the SELECT, so later edits to dtTrading can be written back through it.
            cbTrading = New MySqlCommandBuilder(daTrading)
            dtTrading = New DataTable
            daTrading.Fill(dtTrading)
            grdGrid.DataSource = dtTrading
            ' Restores the grid focus to the row index saved in iLastRow.
            GridView1.FocusedRowHandle = iLastRow

            daTrading2 = New MySqlDataAdapter("SELECT * FROM TSTOCKOPNAMEB WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(If(sKey, "")) & "' " & sSearch & " ORDER BY RECNUM", CN)
            cbTrading2 = New MySqlCommandBuilder(daTrading2)
            dtTrading2 = New DataTable
            daTrading2.Fill(dtTrading2)
            GridControl1.DataSource = dtTrading2

        Catch ex As Exception

            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Checks the header in a fixed order and stops at the first failure, showing a message and
    ''' moving focus to the field at fault. If an exception occurs, the error is shown and the
    ''' function returns False, which is the Boolean default.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Dim iHari As Integer
        Try

            If bTrial = True Then
                sSQL = "SELECT COUNT(NO_FAKTUR) AS JUMLAH FROM TSTOCKOPNAMEA"
                Dim ds As New DataSet
                ds = GetDataSet("TSTOCKOPNAMEA", sSQL)
                ' In trial mode, saving is refused once the header table already holds more than
                ' 1500 documents.
                If CDbl(ds.Tables("TSTOCKOPNAMEA").Rows(0).Item("JUMLAH")) > 1500 Then
                    MsgBox("Ini adalah program trial. Semua transaksi hanya dibatasi sampai 1500 transaksi saja.")
                    DataIsValid = False
                    Exit Function
                End If
            End If

            If dtTgl.Text = "" Then
                MsgBox("Tanggal tidak boleh kosong.", vbInformation + vbOKOnly, "Pesan")
                dtTgl.Focus()
                DataIsValid = False
                Exit Function
            End If

            If txtGD.Text = "" Then
                MsgBox("Gudang tidak boleh kosong.", vbInformation + vbOKOnly, "Pesan")
                txtGD.Focus()
                DataIsValid = False
                Exit Function
            End If

            If bValidFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(txtGD.Text) & "'") = False Then
                MsgBox("Salah pengisian di kolom gudang.", vbInformation + vbOKOnly, "Pesan")
                txtGD.Focus()
                DataIsValid = False
                Exit Function
            End If

            If bAdaToko = True Then

                If txtToko.Text = "" Then
                    MsgBox("Cabang tidak boleh kosong.", vbInformation + vbOKOnly, "Pesan")
                    txtToko.Focus()
                    DataIsValid = False
                    Exit Function
                End If

                ' The head-office branch code sTokoPusat is accepted without looking it up in
                ' MCABANG.
                If txtToko.Text <> sTokoPusat Then
                    If bValidFieldValue("MCABANG", "KODE='" & MySqlHelper.EscapeString(txtToko.Text) & "'") = False Then
                        MsgBox("Salah pengisian di kolom cabang.", vbInformation + vbOKOnly, "Pesan")
                        txtToko.Focus()
                        DataIsValid = False
                        Exit Function
                    End If
                End If
            End If

            If dtTgl.DateTime > Now Then
                MsgBox("Invalid Periode. Tanggal tidak bisa lebih besar dari tanggal hari ini.", vbInformation + vbOKOnly, "Pesan")
                dtTgl.Focus()
                DataIsValid = False
                Exit Function
            End If
            ' MUNDUR_TGL sets how far the date may go back, and each block first lowers it by one.
            ' For example, 1 becomes 0, so only today is allowed. 3 becomes 2, so a date up to two
            ' days back is allowed. A value of 0 or less skips both checks. After the first block
            ' runs, iHari is 0, so the second block cannot run as well.
            iHari = CInt(GetFieldValue("MSYSTEM", "", "MUNDUR_TGL", ""))
            If iHari = 1 Then
                iHari = iHari - 1
                If bEdit = False Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Date.Now) > iHari Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal hari ini.", vbInformation + vbOKOnly, "Pesan")
                        dtTgl.Focus()
                        DataIsValid = False
                        Exit Function
                    End If
                Else
                    ' When editing, the date limit is measured back from the document's stored
                    ' input date (TGL_INPUT) rather than from today.
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, CDate(GetFieldValue("TSTOCKOPNAMEA", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'", "TGL_INPUT", ""))) > iHari Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal input faktur.", vbInformation + vbOKOnly, "Pesan")
                        dtTgl.Focus()
                        DataIsValid = False
                        Exit Function
                    End If
                End If

            End If
            ' For example, MUNDUR_TGL = 4 gives iHari = 3. A new document dated four days ago
            ' gives a DateDiff of 4, which is greater than 3, so the date is rejected.
            If iHari > 1 Then
                iHari = iHari - 1
                If bEdit = False Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Date.Now) > iHari Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & iHari & "hari (H-" & iHari & "), dari tanggal hari ini.", vbInformation + vbOKOnly, "Pesan")
                        dtTgl.Focus()
                        DataIsValid = False
                        Exit Function
                    End If
                Else
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, CDate(GetFieldValue("TSTOCKOPNAMEA", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'", "TGL_INPUT", ""))) > iHari Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & iHari & "hari (H-" & iHari & "), dari tanggal input faktur.", vbInformation + vbOKOnly, "Pesan")
                        dtTgl.Focus()
                        DataIsValid = False
                        Exit Function
                    End If
                End If


            End If

            DataIsValid = True
            Exit Function
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Function

    ''' <summary>
    ''' The user is asked to confirm only while Save is enabled, meaning during entry or editing.
    ''' Both branches release the document through UNLOCKED, return to browse mode and clear the
    ''' form. Timer1 is stopped even when the user answers No.
    ''' </summary>
    Private Sub Batal()
        If cmdSimpan.Enabled = True Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah perubahan data ingin dibatalkan?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                UNLOCKED(eJTrans.StockOpname, txtFaktur.Text)
                LockedControl(False)
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
            End If
        Else
            UNLOCKED(eJTrans.StockOpname, txtFaktur.Text)
            LockedControl(False)
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
        End If
        Timer1.Enabled = False
    End Sub

    Private Sub txtRef_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRef.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' On Enter, a new document moves on to the warehouse field. An existing one refreshes the grid
    ''' and jumps to its second visible column, because the header's warehouse field is skipped when
    ''' editing.
    ''' </summary>
    Private Sub dtTgl_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bEdit = False Then
                txtGD.Focus()
            Else
                GridView1.RefreshData()
                grdGrid.Focus()
                GridView1.FocusedColumn = GridView1.VisibleColumns(1)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
            Exit Sub
        End If
    End Sub
End Class
