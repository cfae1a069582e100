' Keeps barcode label lists in the MBARCODE table. All rows that share one KODE form a list, with
' the list name in KET and one row per item copied from the MBARANG item master. A new list gets
' the next five-digit numeric KODE and is filled from an item group or from a group-and-item
' search. It is then edited in GridView6, where each committed row passes through ValidateRow,
' then RowUpdated and SaveGridData, and goes back to the database through the adapter that
' RefreshGrid built last. setTombol switches between a browse mode with a locked grid and an edit
' mode, and printing runs InsertData to expand checked rows into per-label copies before opening a
' .repx report filtered to the same KODE.
Imports System.Data
Imports MySql.Data.MySqlClient
Imports BELREVEX.CELLULAR

Public Class frmCetakBarcode
    ''' <summary>
    ''' Grid table, adapter and command builder. RefreshGrid replaces all three on every call, and
    ''' SaveGridData writes edits back through whichever adapter and table were built last.
    ''' </summary>
    Dim dtRetail As DataTable
    Dim daRetail As MySqlDataAdapter
    Dim cbRetail As MySqlCommandBuilder
    ''' <summary>
    ''' Set True when RefreshData loads an existing list and False when cmdTambah starts a new one.
    ''' </summary>
    Dim bEdit As Boolean = False
    ''' <summary>
    ''' Row handle that RefreshGrid focuses after reloading. repDelete stores the focused handle
    ''' here so the focus stays near the deleted row.
    ''' </summary>
    Dim iRow As Integer = 0

    ''' <summary>
    ''' Escapes a value for use inside a single-quoted SQL literal built by concatenation, and turns
    ''' Nothing into an empty string. The result only has meaning between quotes, which is how it is
    ''' used throughout this form.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(sValue)
    End Function
    ''' <summary>
    ''' Gives each command button an image from the main form's shared toolbar image list, using
    ''' indexes 1 to 7.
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
    ''' True is browse mode: cmdTambah on, cmdUbah, cmdHapus and cmdSimpan off, and
    ''' LockedControl(False) makes the header and grid read-only. False is edit mode, the reverse;
    ''' callers entering edit mode switch cmdUbah and cmdHapus off again themselves.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck

        LockedControl(Not bCheck)
    End Sub
    ''' <summary>
    ''' Blanks the header fields, then RefreshGrid reloads the grid for the now empty KODE.
    ''' </summary>
    Private Sub ClearForm()
        txtKode.Text = ""
        txtNama.Text = ""
        txtKlp.Text = ""

        Call RefreshGrid()
    End Sub
    ''' <summary>
    ''' bLocked is True in edit mode. It then unlocks txtNama, txtKlp, SimpleButton1, SimpleButton7,
    ''' the search controls and every grid column, and adds the new item row at the bottom. txtKode
    ''' stays read-only in both modes because its value comes from cmdTambah or the list prompt.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        txtKode.Properties.ReadOnly = True
        txtNama.Properties.ReadOnly = Not bLocked
        txtKlp.Properties.ReadOnly = Not bLocked

        SimpleButton1.Enabled = bLocked
        SimpleButton7.Enabled = bLocked

        For i As Integer = 0 To GridView6.Columns.Count - 1
            GridView6.Columns(i).OptionsColumn.AllowEdit = bLocked
        Next

        If Not bLocked Then
            GridView6.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None
        Else
            GridView6.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        End If

        ImageComboBoxEdit1.Enabled = bLocked
        txtCari.Properties.ReadOnly = Not bLocked
        CheckEdit1.Enabled = bLocked
    End Sub
    ''' <summary>
    ''' Loads the header fields of list sKey from its first MBARCODE row and enables cmdUbah and
    ''' cmdHapus. An unknown key clears the form instead. It does not load the grid, so callers
    ''' follow it with RefreshGrid.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Try
            sSQL = "SELECT * FROM MBARCODE WHERE KODE='" & SqlText(sKey) & "' LIMIT 1 "
            Dim DS As New DataSet
            DS = GetDataSet("MBARCODE", sSQL)

            If DS.Tables("MBARCODE").Rows.Count > 0 Then
                txtKode.Text = DS.Tables("MBARCODE").Rows(0).Item("KODE").ToString
                txtNama.Text = DS.Tables("MBARCODE").Rows(0).Item("KET").ToString
                txtKlp.Text = DS.Tables("MBARCODE").Rows(0).Item("KLP_BRG").ToString

                cmdUbah.Enabled = True
                cmdHapus.Enabled = True
                bEdit = True
            Else
                Call ClearForm()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the grid for the current txtKode, with rows whose QTY is above zero. When bCari is
    ''' set and there is search text, ImageComboBoxEdit1 index 0 searches BARCODE and any other
    ''' index searches NAMA. Text containing % is used as typed, so '12%' matches values starting
    ''' with 12. Other text is wrapped in %, so '12' matches '%12%'.
    ''' </summary>
    Private Sub RefreshGrid(Optional ByVal bCari As Boolean = False)
        Try
            sSQL = "SELECT KODE,KET,NAMA,BARCODE,HARGA,KLP_BRG,KODE_BRG,CENTANG,QTY,RECNUM FROM MBARCODE WHERE QTY>0 AND KODE='" & SqlText(txtKode.Text) & "' " & vbCrLf

            If bCari Then
                If txtCari.Text <> "" Then
                    If ImageComboBoxEdit1.SelectedIndex = 0 Then
                        If txtCari.Text.Contains("%") Then
                            sSQL += "AND BARCODE LIKE '" & SqlText(txtCari.Text) & "' "
                        Else
                            sSQL += "AND BARCODE LIKE '%" & SqlText(txtCari.Text) & "%' "
                        End If
                    Else
                        If txtCari.Text.Contains("%") Then
                            sSQL += "AND NAMA LIKE '" & SqlText(txtCari.Text) & "' "
                        Else
                            sSQL += "AND NAMA LIKE '%" & SqlText(txtCari.Text) & "%' "
                        End If
                    End If
                End If
            End If

            ' RECNUM is left out of the grouping, so identical rows, such as the label copies
            ' InsertData writes, show as one grid line.
            sSQL += "GROUP BY KODE,KET,NAMA,BARCODE,HARGA,KLP_BRG,KODE_BRG,CENTANG,QTY "
            sSQL += "ORDER BY NAMA "

            ' A new adapter and command builder are built from this exact SELECT on every refresh.
            ' SaveGridData relies on them matching the table now bound to the grid.
            daRetail = New MySqlDataAdapter(sSQL, CN)
            cbRetail = New MySqlCommandBuilder(daRetail)
            dtRetail = New DataTable

            daRetail.Fill(dtRetail)
            grdGrid.DataSource = dtRetail

            ' Restores focus to the stored row handle, which is 0 unless repDelete changed it.
            GridView6.FocusedRowHandle = iRow
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Closes the active editor and commits the current row. Only when the row is accepted are the
    ''' pending changes in dtRetail pushed to MBARCODE, through the UPDATE command the builder
    ''' generates.
    ''' </summary>
    Private Sub SaveGridData()
        Try
            Dim GridView5 As DevExpress.XtraGrid.Views.Base.ColumnView
            GridView5 = grdGrid.FocusedView
            GridView5.CloseEditor()
            If GridView5.UpdateCurrentRow Then
                Dim cbMaster As New MySql.Data.MySqlClient.MySqlCommandBuilder(daRetail)
                daRetail.UpdateCommand = cbMaster.GetUpdateCommand
                daRetail.Update(dtRetail)
            End If
        Catch e As Exception
            MsgBox(e.Message)
        End Try
    End Sub
    ''' <summary>
    ''' ValidateRow shows its own message for a blank NAMA or BARCODE; NoAction stops the grid from
    ''' showing a second error dialog.
    ''' </summary>
    Private Sub GridView6_InvalidRowException(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles GridView6.InvalidRowException
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.NoAction
    End Sub
    ''' <summary>
    ''' Runs after the grid commits a row edit and saves that row to the database at once, so edited
    ''' rows are written one by one.
    ''' </summary>
    Private Sub GridView6_RowUpdated(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView6.RowUpdated
        Dim sKLP As String = GridView6.GetRowCellValue(GridView6.FocusedRowHandle, "KLP_BRG").ToString
        Dim sKODE As String = GridView6.GetRowCellValue(GridView6.FocusedRowHandle, "KODE_BRG").ToString
        Dim sRECNUM As String = GridView6.GetRowCellValue(GridView6.FocusedRowHandle, "RECNUM").ToString

        Dim dQTY As Double = Val(Convert.ToString(GridView6.GetRowCellValue(GridView6.FocusedRowHandle, "QTY")))
        'Update cell value to databases
        SaveGridData()
    End Sub

    ''' <summary>
    ''' DataIsValid always returns True, so this only returns the form to browse mode. Grid rows are
    ''' already written as they are edited.
    ''' </summary>
    Private Sub SimpanData()
        Try
            If Not DataIsValid() Then Exit Sub

            setTombol(True)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Shared check used by SimpanData, ValidateRow and txtKlp_KeyDown before they write; it
    ''' accepts everything.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            DataIsValid = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        End Try
    End Function
    ''' <summary>
    ''' Expands each checked item into QTY identical rows, so the report prints one label per row.
    ''' Every copy keeps QTY itself, so a rerun folds the copies back into one group and rewrites
    ''' the same count. For example, QTY 3 gives 3 rows, and printing again still gives 3, not 9.
    ''' The select, the lookup and the delete are limited to the current list's KODE, so only its
    ''' checked rows are rewritten, and they take the KET, NAMA, BARCODE and HARGA of the first row found.
    ''' </summary>
    Private Sub InsertData()
        Try
            ' Each distinct checked item and QTY in the list is one work unit, so an item whose
            ' checked rows all carry QTY 3 is visited once, not three times.
            sSQL = "SELECT KODE,KLP_BRG,KODE_BRG,QTY FROM MBARCODE WHERE CENTANG=1 AND KODE=@p0 " & _
                   "GROUP BY KODE,KLP_BRG,KODE_BRG,QTY"
            Dim DS As New DataSet
            DS = GetDataSetParam("MBARCODE", sSQL, txtKode.Text)

            If DS.Tables("MBARCODE").Rows.Count > 0 Then
                frmProgress.Show()
                frmProgress.PB.Properties.Minimum = 0
                ' The progress bar moves one step per work unit.
                frmProgress.PB.Properties.Maximum = DS.Tables("MBARCODE").Rows.Count
                frmProgress.PB.Properties.Step = 1
                frmProgress.PB.Position = 0
                For i As Integer = 0 To DS.Tables("MBARCODE").Rows.Count - 1
                    Dim sKLP As String = DS.Tables("MBARCODE").Rows(i).Item("KLP_BRG").ToString
                    Dim sKODE As String = DS.Tables("MBARCODE").Rows(i).Item("KODE_BRG").ToString
                    Dim dQTY As Double = DS.Tables("MBARCODE").Rows(i).Item("QTY")

                    Dim dKODE As String = ""
                    Dim dKET As String = ""
                    Dim dNAMA As String = ""
                    Dim dBARCODE As String = ""
                    Dim dHARGA As Double = 0


                    ' Reads the item's current values from its first matching row, whatever that
                    ' row's CENTANG, before the item's rows are deleted.
                    Dim dsISI As DataSet = GetDataSetParam("ISI", "SELECT * FROM MBARCODE WHERE KODE=@p0 AND KLP_BRG='" & SqlText(sKLP) & "' AND KODE_BRG='" & SqlText(sKODE) & "'", txtKode.Text)
                    If dsISI.Tables("ISI").Rows.Count > 0 Then
                        dKODE = dsISI.Tables("ISI").Rows(0).Item("KODE").ToString
                        dKET = dsISI.Tables("ISI").Rows(0).Item("KET").ToString
                        dNAMA = dsISI.Tables("ISI").Rows(0).Item("NAMA").ToString
                        dBARCODE = dsISI.Tables("ISI").Rows(0).Item("BARCODE").ToString
                        dHARGA = dsISI.Tables("ISI").Rows(0).Item("HARGA")

                        ' Removes every row of this item in the list, checked or not and whatever
                        ' its QTY, so the copies written below replace them all.
                        ExecuteSQLParam("DELETE FROM MBARCODE WHERE KODE=@p0 AND KLP_BRG='" & SqlText(sKLP) & "' AND KODE_BRG='" & SqlText(sKODE) & "'", txtKode.Text)


                        ' x runs from 1 up to QTY. QTY 3 writes 3 rows, QTY 2.5 writes 2, and a
                        ' QTY below 1 writes none, which leaves the item out of the list after the
                        ' delete. Each copy is written with CENTANG 1.
                        For x As Double = 1 To dQTY
                            sSQL = "INSERT INTO MBARCODE(KODE,KET,NAMA,BARCODE,HARGA,KLP_BRG,KODE_BRG,CENTANG,QTY)" & vbCrLf
                            sSQL += "VALUES" & vbCrLf
                            sSQL += "('" & SqlText(dKODE) & "','" & SqlText(dKET) & "','" & SqlText(dNAMA) & "','" & SqlText(dBARCODE) & "'," & dHARGA & ",'" & SqlText(sKLP) & "','" & SqlText(sKODE) & "',1," & dQTY & ")" & vbCrLf
                            ExecuteSQL(sSQL)
                        Next
                    End If

                    ' Shows the item being processed; it stays empty when the lookup found no row.
                    frmProgress.lblInfo.Text = dNAMA
                    frmProgress.lblInfo.Update()
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                Next
                frmProgress.Close()
            End If

        Catch ex As Exception
            ' Closes the progress form before rethrowing, so SimpleButton8 can show the error and
            ' skip the report.
            frmProgress.Close()
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Enter moves through the header fields in the order txtKode, txtNama, txtKlp. Enter on txtKlp
    ''' loads the group in txtKlp_KeyDown.
    ''' </summary>
    Private Sub txtKode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKode.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtNama.Focus()
        End If
    End Sub

    Private Sub txtNama_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNama.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKlp.Focus()
        End If
    End Sub

    Private Sub frmCetakBarcode_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        cmdTambah.Focus()
    End Sub
    ''' <summary>
    ''' Escape first hides GroupControl3 if it is visible. Otherwise it closes the form in browse
    ''' mode or cancels edit mode. F4 to F7 and F12 click their buttons only when those are enabled,
    ''' while F8 always clicks cmdCetak.
    ''' </summary>
    Private Sub frmCetakBarcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            If GroupControl3.Visible Then
                GroupControl3.Visible = False
            Else
                If cmdTambah.Enabled Then
                    Me.Close()
                Else
                    Call setTombol(True)
                    Call ClearForm()

                    cmdTambah.Focus()
                End If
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
            cmdCetak.PerformClick()
        ElseIf e.KeyCode = Keys.F12 Then
            If cmdSimpan.Enabled Then cmdSimpan.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' Starts in browse mode with an empty form, so a list must be picked with cmdTabel or created
    ''' with cmdTambah before editing.
    ''' </summary>
    Private Sub frmCetakBarcode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmdTambah.Focus()
        Call SetIconToolbar()
        setTombol(True)
    End Sub
    Private Sub frmCetakBarcode_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
    End Sub
    ''' <summary>
    ''' Enters edit mode for a new list. The new KODE is one more than the largest all-digit KODE,
    ''' formatted to five digits. With KODEs '00012' and 'ABC', the regex skips 'ABC' and the result
    ''' is '00013'; an empty table gives '00001'. Nothing is inserted here, so the list only exists
    ''' in MBARCODE once rows are added for it.
    ''' </summary>
    Private Sub cmdTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTambah.Click
        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False

        Call ClearForm()

        bEdit = False
        Dim ds As New DataSet
        ds = GetDataSet("MBARCODE", "SELECT IFNULL(MAX(CAST(KODE AS SIGNED)),0)+1 AS KODE FROM MBARCODE WHERE KODE REGEXP '^-?[0-9]+$'")
        txtKode.Text = CInt(ds.Tables("MBARCODE").Rows(0).Item("KODE")).ToString("00000")

        txtNama.Focus()

        ' ClearForm already refreshed the grid with an empty KODE; this refresh uses the new KODE.
        Call RefreshGrid()
    End Sub
    ''' <summary>
    ''' Same steps as Escape in edit mode: back to browse mode with a cleared form.
    ''' </summary>
    Private Sub cmdBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        setTombol(True)
        Call ClearForm()

        cmdTambah.Focus()
    End Sub
    Private Sub cmdKeluar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Enters edit mode on the loaded list and also disables txtKode.
    ''' </summary>
    Private Sub cmdUbah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUbah.Click
        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        txtKode.Enabled = False

        txtNama.Focus()
    End Sub
    Private Sub cmdSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSimpan.Click
        Call SimpanData()
    End Sub
    ''' <summary>
    ''' Opens a prompt over the distinct non-empty KODE values and loads the chosen list, whose KODE
    ''' is sValues(0). CBool turns a numeric KODE such as '00007' into True, so the current search
    ''' text is applied, while '00000' gives False.
    ''' </summary>
    Private Sub cmdTabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTabel.Click
        If ShowPrompt("Prompt Cetak Barcode", "SELECT DISTINCT KODE,KET FROM MBARCODE WHERE KODE<>''", _
                      "MGUDANG", _
                      New String() {"Kode", "Nama"}, True, New String() {}, _
                      New Integer() {50, 400}, _
                      New Boolean() {True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            Call RefreshData(sValues(0))
            Call RefreshGrid(CBool(sValues(0)))
            cmdTambah.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Deletes the whole list, every MBARCODE row with this KODE, not only the focused grid row.
    ''' </summary>
    Private Sub cmdHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHapus.Click
        If MsgBox("Anda yakin ingin menghapus data di atas?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
            sSQL = "DELETE FROM MBARCODE WHERE KODE='" & SqlText(txtKode.Text) & "'"
            ExecuteSQL(sSQL)

            setTombol(True)
            Call ClearForm()

            cmdTambah.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Centres GroupControl3 on the form before showing it. Escape or a print run that reaches the
    ''' report hides it again.
    ''' </summary>
    Private Sub cmdCetak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCetak.Click
        GroupControl3.Top = (Me.Height / 2) - (GroupControl3.Height / 2)
        GroupControl3.Left = (Me.Width / 2) - (GroupControl3.Width / 2)

        GroupControl3.Visible = True
    End Sub
    ''' <summary>
    ''' Adds the items of the group in txtKlp that have no MBARCODE row yet. The join matches on
    ''' group and item code only, not on KODE, so an item already present in any list, not just this
    ''' one, is skipped.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        If MsgBox("Proses ini hanya menambahkan barang yang belum ada dari master barang." & vbCrLf & _
                  "Apakah proses akan dilanjutkan?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then


            sSQL = "SELECT A.KLP,A.KODE,A.NAMA,A.MIN_JUAL,A.HJUAL,A.HJUAL2,A.HJUAL3,A.BARCODE FROM MBARANG A LEFT JOIN MBARCODE B ON A.KLP=B.KLP_BRG AND A.KODE=B.KODE_BRG " & _
                   "WHERE A.KLP='" & SqlText(txtKlp.Text) & "' AND IFNULL(B.KLP_BRG,'')=''"

            Dim DS As New DataSet
            DS = GetDataSet("BARANG", sSQL)

            If DS.Tables("BARANG").Rows.Count > 0 Then
                frmProgress.Show()

                frmProgress.PB.Properties.Minimum = 0
                frmProgress.PB.Properties.Maximum = DS.Tables("BARANG").Rows.Count
                frmProgress.PB.Properties.Step = 1

                For i As Integer = 0 To DS.Tables("BARANG").Rows.Count - 1
                    ' HJUAL becomes HARGA, and new rows start unchecked with QTY 1.
                    Dim dHARGA As Double = DS.Tables("BARANG").Rows(i).Item("HJUAL")

                    sSQL = "INSERT INTO MBARCODE(KODE,KET,KLP_BRG,KODE_BRG,NAMA,BARCODE,HARGA,CENTANG,QTY) VALUES ( " & vbCrLf
                    ' Apostrophes in the list name become backticks before escaping.
                    sSQL += "'" & SqlText(txtKode.Text) & "','" & SqlText(txtNama.Text.Replace("'", "`")) & "'," & vbCrLf
                    sSQL += "'" & SqlText(DS.Tables("BARANG").Rows(i).Item("KLP").ToString) & "','" & SqlText(DS.Tables("BARANG").Rows(i).Item("KODE").ToString) & "'," & vbCrLf
                    sSQL += "'" & SqlText(DS.Tables("BARANG").Rows(i).Item("NAMA").ToString) & "','" & SqlText(DS.Tables("BARANG").Rows(i).Item("BARCODE").ToString) & "'," & vbCrLf
                    sSQL += "'" & dHARGA & "',0,1)" & vbCrLf
                    ExecuteSQL(sSQL)

                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                Next
                frmProgress.Close()
            End If

            Call RefreshGrid(CBool(txtKode.Text))
        End If
    End Sub
    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        GroupControl2.Visible = False
    End Sub
    Private Sub SimpleButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton6.Click
        PanelControl3.Visible = False
    End Sub
    ''' <summary>
    ''' Also clicked by Enter on a valid txtKodeBarang.
    ''' </summary>
    Private Sub SimpleButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton3.Click
        PanelControl3.Visible = True
    End Sub
    ''' <summary>
    ''' Runs when a grid row is committed. It stamps the row with the header's KODE and KET, so a
    ''' row typed into the new item row joins this list. It rejects a blank NAMA or BARCODE with a
    ''' message and focuses that column. It sets HARGA to 0 when HARGA is blank or below 1, so 0.5
    ''' becomes 0. Checks only run for columns present in GridView6, in column order.
    ''' </summary>
    Private Sub GridView6_ValidateRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles GridView6.ValidateRow
        Try
            Dim View As DevExpress.XtraGrid.Views.Base.ColumnView
            View = sender
            If Not DataIsValid() Then
                e.Valid = False
            Else
                For Each C As DevExpress.XtraGrid.Columns.GridColumn In GridView6.Columns
                    If C.FieldName = "KODE" Then
                        View.SetRowCellValue(e.RowHandle, "KODE", txtKode.Text)
                    End If
                    If C.FieldName = "KET" Then
                        View.SetRowCellValue(e.RowHandle, "KET", txtNama.Text)
                    End If
                    If C.FieldName = "NAMA" Then
                        If IsDBNull(View.GetRowCellValue(e.RowHandle, "NAMA")) Or View.GetRowCellValue(e.RowHandle, "NAMA").ToString = "" Then
                            e.Valid = False
                            MsgBox("Nama tidak boleh kosong.", MsgBoxStyle.Information, "Message")
                            GridView6.FocusedColumn = GridView6.Columns("NAMA")
                            Exit Sub
                        End If
                    End If
                    If C.FieldName = "BARCODE" Then
                        If IsDBNull(View.GetRowCellValue(e.RowHandle, "BARCODE")) Or View.GetRowCellValue(e.RowHandle, "BARCODE").ToString = "" Then
                            e.Valid = False
                            MsgBox("Barcode tidak boleh kosong.", MsgBoxStyle.Information, "Message")
                            GridView6.FocusedColumn = GridView6.Columns("BARCODE")
                            Exit Sub
                        End If
                    End If
                    If C.FieldName = "HARGA" Then
                        If IsDBNull(View.GetRowCellValue(e.RowHandle, "HARGA")) Or View.GetRowCellValue(e.RowHandle, "HARGA").ToString = "" Then
                            View.SetRowCellValue(e.RowHandle, "HARGA", 0)
                        End If
                        If CDbl(View.GetRowCellValue(e.RowHandle, "HARGA")) < 1 Then
                            View.SetRowCellValue(e.RowHandle, "HARGA", 0)
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Picks an item group into txtKlpBarang; sValues(0) is the KODE column of the prompt query.
    ''' </summary>
    Private Sub txtKlpBarang_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtKlpBarang.Text = sValues(0)
    End Sub
    ''' <summary>
    ''' Enter with an empty or unknown group opens the picker, and with a valid group it moves on to
    ''' txtKodeBarang. F1 always opens the picker.
    ''' </summary>
    Private Sub txtKlpBarang_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtKlpBarang.Text = "" Or Not bValidFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'") Then
                If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtKlpBarang.Text = sValues(0)
            Else
                txtKodeBarang.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtKlpBarang.Text = sValues(0)
        End If
    End Sub
    ''' <summary>
    ''' The MBARANG prompt is limited to the group in txtKlpBarang when one is set. NAMA, KLP and
    ''' KODE are read from sValues by their column positions in the query, so the group field is
    ''' overwritten with the item's own group.
    ''' </summary>
    Private Sub txtBrg_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        If ShowPrompt("Prompt Barang", "SELECT NAMA,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & SqlText(txtKlpBarang.Text) & "'", "") & " ", "MBARANG", New String() {"Nama", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 100, 120}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(1)
            txtKodeBarang.Text = sValues(2)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub
    ''' <summary>
    ''' Enter with a blank or unknown group and code pair opens the MBARANG prompt, and a valid pair
    ''' clicks SimpleButton3.
    ''' </summary>
    Private Sub txtBrg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtKodeBarang.Text = "" Or Not bValidFieldValue("MBARANG", "KLP='" & SqlText(txtKlpBarang.Text) & "' AND KODE='" & SqlText(txtKodeBarang.Text) & "'") Then
                If ShowPrompt("Prompt Barang", "SELECT NAMA,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & SqlText(txtKlpBarang.Text) & "'", "") & " ", "MBARANG", New String() {"Nama", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 100, 120}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    txtKlpBarang.Text = sValues(1)
                    txtKodeBarang.Text = sValues(2)
                    txtNamaBarang.Text = sValues(0)
                End If
            Else
                SimpleButton3.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & SqlText(txtKlpBarang.Text) & "'", "") & " ", "MBARANG", New String() {"Nama", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 100, 120}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(1)
                txtKodeBarang.Text = sValues(2)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' SimpleButton4 appends to the list, and SimpleButton5 replaces it.
    ''' </summary>
    Private Sub SimpleButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton4.Click
        Call DariMasterBarang(True)
    End Sub
    Private Sub SimpleButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton5.Click
        Call DariMasterBarang(False)
    End Sub
    ''' <summary>
    ''' Copies items from MBARANG into the current list. With a group in txtKlpBarang, it takes
    ''' every group whose INISIAL starts with that group's INISIAL, so 'A1' also takes 'A12', and it
    ''' narrows to one item when txtKodeBarang is set. With no group, it takes every item and
    ''' ignores txtKodeBarang. HARGA comes from JUAL, and rows start unchecked with QTY 1.
    ''' </summary>
    Private Sub DariMasterBarang(ByVal bAppend As Boolean)
        Try
            sSQL = "SELECT A.NAMA,IFNULL(A.BARCODE,'') AS BARCODE,A.JUAL AS JUAL,A.KLP,A.KODE FROM MBARANG A INNER JOIN MKLPBARANG B ON A.KLP=B.KODE "
            If txtKlpBarang.Text <> "" Then
                Dim sINISIAL As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString()
                sSQL += "WHERE B.INISIAL LIKE '" & SqlText(sINISIAL) & "%' "
                If txtKodeBarang.Text <> "" Then
                    sSQL += "AND A.KODE='" & SqlText(txtKodeBarang.Text) & "'"
                End If
            End If

            Dim DS As New DataSet
            DS = GetDataSet("MBARANG", sSQL)

            If DS.Tables("MBARANG").Rows.Count > 0 Then
                ' Replace mode clears the list only when the source query found rows, so an empty
                ' result leaves the list as it was.
                If Not bAppend Then
                    Call ExecuteSQL("DELETE FROM MBARCODE WHERE KODE='" & SqlText(txtKode.Text) & "'")
                End If

                frmProgress.Show()

                frmProgress.PB.Properties.Minimum = 0
                frmProgress.PB.Properties.Maximum = DS.Tables("MBARANG").Rows.Count
                frmProgress.PB.Properties.Step = 1

                For i As Integer = 0 To DS.Tables("MBARANG").Rows.Count - 1
                    Dim sBARCODE As String = DS.Tables("MBARANG").Rows(i).Item("BARCODE").ToString
                    ' An item without a barcode gets group-code instead: KLP '01' with KODE '005'
                    ' gives '01-005'.
                    If sBARCODE = "" Then sBARCODE = DS.Tables("MBARANG").Rows(i).Item("KLP").ToString & "-" & DS.Tables("MBARANG").Rows(i).Item("KODE").ToString

                    If bAppend Then
                        ' Append mode skips items whose NAMA is already in this list, so two items
                        ' with the same name are added only once.
                        If bValidFieldValue("MBARCODE", "KODE='" & SqlText(txtKode.Text) & "' AND NAMA='" & SqlText(DS.Tables("MBARANG").Rows(i).Item("NAMA").ToString) & "'") Then
                            Continue For
                        End If
                    End If

                    sSQL = "INSERT INTO MBARCODE(KODE,KET,NAMA,BARCODE,HARGA,KLP_BRG,KODE_BRG,CENTANG,QTY) VALUES ("
                    sSQL += "'" & SqlText(txtKode.Text) & "','" & SqlText(txtNama.Text) & "','" & SqlText(DS.Tables("MBARANG").Rows(i).Item("NAMA").ToString) & "',"
                    sSQL += "'" & SqlText(sBARCODE) & "'," & CDbl(DS.Tables("MBARANG").Rows(i).Item("JUAL")) & ",@p0,@p1,0,1)"
                    ExecuteSQLParam(sSQL, DS.Tables("MBARANG").Rows(i).Item("KLP").ToString, DS.Tables("MBARANG").Rows(i).Item("KODE").ToString)

                    ' Shows how many items remain: with 10 rows it counts down from 10 to 1.
                    frmProgress.lblInfo.Text = DS.Tables("MBARANG").Rows.Count - i
                    frmProgress.lblInfo.Update()
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                Next
                frmProgress.Close()
            End If

            ' Both panels are hidden and the grid is reloaded even when the query found nothing.
            GroupControl2.Visible = False
            PanelControl3.Visible = False

            Call RefreshGrid(CBool(txtKode.Text))
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Shows the name of the item matching the group and code, or an empty string when none
    ''' matches.
    ''' </summary>
    Private Sub txtKodeBarang_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKodeBarang.EditValueChanged
        txtNamaBarang.Text = GetFieldValue("MBARANG", "KLP='" & SqlText(txtKlpBarang.Text) & "' AND KODE='" & SqlText(txtKodeBarang.Text) & "'", "NAMA", "").ToString
    End Sub
    ''' <summary>
    ''' An unknown group clears the item code.
    ''' </summary>
    Private Sub txtKlpBarang_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKlpBarang.EditValueChanged
        If Not bValidFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'") Then
            txtKodeBarang.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Numbers the ROW_NO column from 1 by data source position, so the third row shows '3.'. Rows
    ''' with a negative source index show the current row count instead.
    ''' </summary>
    Private Sub GridView6_CustomColumnDisplayText(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView6.CustomColumnDisplayText
        Dim column As DevExpress.XtraGrid.Columns.GridColumn = e.Column
        If column.Name = "ROW_NO" Then

            If e.ListSourceRowIndex >= 0 Then
                e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
            Else
                e.DisplayText = GridView6.RowCount.ToString & "."
            End If

        End If
    End Sub

    ''' <summary>
    ''' Deletes by KODE and NAMA, so every row of this list with the focused row's name goes,
    ''' including all label copies from InsertData. The focused handle is kept so the reloaded grid
    ''' focuses the same position.
    ''' </summary>
    Private Sub repDelete_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repDelete.ButtonClick
        Try
            sSQL = "DELETE FROM MBARCODE WHERE KODE='" & SqlText(txtKode.Text) & "' AND NAMA='" & SqlText(GridView6.GetRowCellValue(GridView6.FocusedRowHandle, "NAMA").ToString) & "'"
            ExecuteSQL(sSQL)

            iRow = GridView6.FocusedRowHandle

            Call RefreshGrid(CBool(txtKode.Text))
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Every change to the search text requeries the database with the search applied.
    ''' </summary>
    Private Sub txtCari_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtCari.EditValueChanged
        Call RefreshGrid(True)
    End Sub

    ''' <summary>
    ''' Indents each group name by three spaces per level above SUB_INDEX 2, so level 4 gets six
    ''' spaces; levels outside 2 to 7 give no name. sValues(2) is the KODE2 column, and the Index
    ''' column is hidden with zero width.
    ''' </summary>
    Private Sub txtKlp_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlp.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", "SELECT CASE WHEN SUB_INDEX=2 THEN NAMA " & _
                      "WHEN SUB_INDEX=3 THEN CONCAT('   ',NAMA) " & _
                      "WHEN SUB_INDEX=4 THEN CONCAT('      ',NAMA) " & _
                      "WHEN SUB_INDEX=5 THEN CONCAT('         ',NAMA) " & _
                      "WHEN SUB_INDEX=6 THEN CONCAT('            ',NAMA) " & _
                      "WHEN SUB_INDEX=7 THEN CONCAT('               ',NAMA) END AS NAMA,INISIAL,KODE AS KODE2,SUB_INDEX FROM MKLPBARANG", _
                      "MKLPBARANG", _
                      New String() {"Kelompok Barang", "Inisial", "Kode", "Index"}, False, New String() {"INISIAL", "SUB_INDEX"}, _
                      New Integer() {300, 150, 100, 0}, New Boolean() {True, True, True, False}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtKlp.Text = sValues(2)
    End Sub
    ''' <summary>
    ''' Enter with an empty or unknown group opens the picker. With a valid group, it appends every
    ''' MBARANG item of that group to the list, priced from HJUAL, unchecked, with QTY 1, then
    ''' returns to browse mode. Existing rows are kept, unlike SimpleButton7, which clears the list
    ''' first.
    ''' </summary>
    Private Sub txtKlp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKlp.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtKlp.Text = "" Or Not bValidFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlp.Text) & "'") Then
                If ShowPrompt("Prompt Kelompok Barang", "SELECT CASE WHEN SUB_INDEX=2 THEN NAMA " & _
                              "WHEN SUB_INDEX=3 THEN CONCAT('   ',NAMA) " & _
                              "WHEN SUB_INDEX=4 THEN CONCAT('      ',NAMA) " & _
                              "WHEN SUB_INDEX=5 THEN CONCAT('         ',NAMA) " & _
                              "WHEN SUB_INDEX=6 THEN CONCAT('            ',NAMA) " & _
                              "WHEN SUB_INDEX=7 THEN CONCAT('               ',NAMA) END AS NAMA,INISIAL,KODE AS KODE2,SUB_INDEX FROM MKLPBARANG", _
                              "MKLPBARANG", _
                              New String() {"Kelompok Barang", "Inisial", "Kode", "Index"}, False, New String() {"INISIAL", "SUB_INDEX"}, _
                              New Integer() {300, 150, 100, 0}, New Boolean() {True, True, True, False}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtKlp.Text = sValues(2)
            Else
                If Not DataIsValid() Then Exit Sub

                sSQL = "INSERT INTO MBARCODE(KODE,KET,KLP_BRG,KODE_BRG,NAMA,BARCODE,HARGA,CENTANG,QTY) " & vbCrLf
                sSQL += "SELECT '" & SqlText(txtKode.Text) & "','" & SqlText(txtNama.Text) & "',KLP,KODE,NAMA,BARCODE,HJUAL,0 AS CENTANG,1 AS QTY " & _
                        "FROM MBARANG " & _
                        "WHERE KLP='" & SqlText(txtKlp.Text) & "' "
                ExecuteSQL(sSQL)
                setTombol(True)
                Call RefreshGrid(CBool(txtKode.Text))
                GridView6.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT CASE WHEN SUB_INDEX=2 THEN NAMA " & _
                          "WHEN SUB_INDEX=3 THEN CONCAT('   ',NAMA) " & _
                          "WHEN SUB_INDEX=4 THEN CONCAT('      ',NAMA) " & _
                          "WHEN SUB_INDEX=5 THEN CONCAT('         ',NAMA) " & _
                          "WHEN SUB_INDEX=6 THEN CONCAT('            ',NAMA) " & _
                          "WHEN SUB_INDEX=7 THEN CONCAT('               ',NAMA) END AS NAMA,INISIAL,KODE AS KODE2,SUB_INDEX FROM MKLPBARANG", _
                          "MKLPBARANG", _
                          New String() {"Kelompok Barang", "Inisial", "Kode", "Index"}, False, New String() {"INISIAL", "SUB_INDEX"}, _
                          New Integer() {300, 150, 100, 0}, New Boolean() {True, True, True, False}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtKlp.Text = sValues(2)
        End If
    End Sub
    ''' <summary>
    ''' Shows the group name, which SimpleButton8 also passes to the report.
    ''' </summary>
    Private Sub txtKlp_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKlp.EditValueChanged
        txtNamaKlp.Text = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlp.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Resets the list to the group in txtKlp: all its rows are deleted, then every item of the
    ''' group is inserted again at the current HJUAL price, unchecked, with QTY 1. Any checks,
    ''' quantities or edited prices are lost.
    ''' </summary>
    Private Sub SimpleButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton7.Click
        If MsgBox("Apakah kel. Harga ini akan di reset???", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
            Call ExecuteSQL("DELETE FROM MBARCODE WHERE KODE='" & SqlText(txtKode.Text) & "' ")

            sSQL = "INSERT INTO MBARCODE(KODE,KET,KLP_BRG,KODE_BRG,NAMA,BARCODE,HARGA,CENTANG,QTY) " & vbCrLf
            sSQL += "SELECT '" & SqlText(txtKode.Text) & "','" & SqlText(txtNama.Text) & "',KLP,KODE,NAMA,BARCODE,HJUAL,0 AS CENTANG,1 AS QTY " & _
                    "FROM MBARANG " & _
                    "WHERE KLP='" & SqlText(txtKlp.Text) & "' "
            ExecuteSQL(sSQL)
            Call RefreshGrid(CBool(txtKode.Text))
            GridView6.Focus()
        End If
    End Sub
    ''' <summary>
    ''' This UPDATE is limited by KODE, so it sets CENTANG only on the rows of the list on
    ''' screen.
    ''' </summary>
    Private Sub CheckEdit1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckEdit1.CheckedChanged
        ' The grid is reloaded after the UPDATE so the CENTANG column shows the new state.
        sSQL = "UPDATE MBARCODE SET CENTANG='" & IIf(CheckEdit1.Checked, "1", "0") & "' WHERE KODE=@p0 "
        ExecuteSQLParam(sSQL, txtKode.Text)
        RefreshGrid(CBool(txtKode.Text))
    End Sub
    ''' <summary>
    ''' Prints the labels. InsertData runs first so the report reads one row per label; if it fails,
    ''' the error is shown and no report opens. The report filter uses bracketed field names and
    ''' repeats the list KODE, CENTANG=1 and the search field chosen in ImageComboBoxEdit1.
    ''' </summary>
    Private Sub SimpleButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton8.Click
        If txtKode.Text = "" Then Exit Sub
        Try
            Call InsertData()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
            Exit Sub
        End Try

        Dim sSRW As String = ""
        sSRW += "AND [CENTANG]=1 "

        If txtCari.Text <> "" Then
            If ImageComboBoxEdit1.SelectedIndex = 0 Then
                ' Unlike RefreshGrid, the search text is always wrapped in %, and single quotes
                ' are doubled for the filter string.
                sSRW += "AND [BARCODE] LIKE '%" & txtCari.Text.Replace("'", "''") & "%' "
            Else
                sSRW += "AND [NAMA] LIKE '%" & txtCari.Text.Replace("'", "''") & "%' "
            End If
        End If

        ' Report file name from the two combos: index 0 in both gives MBarcode.repx, while a
        ' non-zero index in both gives MBarcode2_KCL.repx.
        Dim SMS As String = "MBarcode" & _
                            IIf(cboGroupReport.SelectedIndex = 0, "", "2") & _
                            IIf(cboUkuran.SelectedIndex = 0, "", "_KCL") & ".repx"
        ' Passes KET with the caption 'Kel. Barang : ' followed by txtNamaKlp.
        ShowReportRibbon(Application.StartupPath & "\Report\" & SMS, _
                  "[KODE]='" & txtKode.Text & "' " & sSRW, _
                  New String() {"KET"}, _
                  New String() {"Kel. Barang : " & txtNamaKlp.Text}, "Print Barcode", _
                  False, True, "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1.0, _
                  ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)

        ' GroupControl3 closes only after a run that reached the report.
        GroupControl3.Visible = False
    End Sub


End Class
