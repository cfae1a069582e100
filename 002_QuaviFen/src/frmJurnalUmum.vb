' Edits general journal vouchers. Each voucher has one header row in TJURNALUMUMA and detail lines
' in TJURNALUMUMB, and the detail lines are bound to the grid through a MySqlDataAdapter that
' RefreshGrid rebuilds each time it reloads. The toolbar buttons and function keys move the form
' between browse mode and add or edit mode. setTombol and LockedControl switch the buttons and the
' editable fields, and save, Batal or closing return it to browse mode and call UNLOCKED for the
' voucher. A detail line can only follow a stored header, so CekHeader and ValidateRow validate
' and save the header first. Detail lines are entered through the frmJurnalUmumInput dialog after
' sRecordNumber is set.
Imports BELREVEX
Imports BELREVEX.CELLULAR
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports DevExpress
Imports DevExpress.XtraEditors.Controls
Partial Public Class frmJurnalUmum
    Dim bDariNavigasi As Boolean = False
    ''' <summary>
    ''' True while an existing voucher is being edited. In that case DataIsValid measures how far
    ''' back the date goes from the voucher's stored TGL_INPUT instead of from today.
    ''' </summary>
    Dim bEdit As Boolean = False
    ''' <summary>
    ''' dtTrading, daTrading and cbTrading are replaced together on every RefreshGrid call.
    ''' SaveGridData pushes dtTrading back through daTrading, so the table and the adapter must come
    ''' from the same reload.
    ''' </summary>
    Dim dtTrading As DataTable
    Dim daTrading As MySqlDataAdapter
    Dim cbTrading As MySqlCommandBuilder
    ''' <summary>
    ''' One-shot flag: when True, the next ValidateRow rejects the row and resets the flag to False.
    ''' </summary>
    Dim bPromptGrid As Boolean = False
    Dim bPrint As Boolean = False
    ''' <summary>
    ''' Gives the seven toolbar buttons their images from the main form's shared image list, at
    ''' indexes 1 to 7 in toolbar order.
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
    ''' True gives browse mode, with add and table enabled and edit, delete and save disabled. False
    ''' gives the reverse. Callers then adjust print and navigation separately.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdTabel.Enabled = bCheck
        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck
    End Sub

    ''' <summary>
    ''' A bLocked value of True makes the fields editable and False makes them read-only. The
    ''' voucher number and branch name stay read-only in both cases, and the branch lookup button is
    ''' shown only while editable.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        Me.txtVoucher.Properties.ReadOnly = True
        Me.txtRef.Properties.ReadOnly = Not bLocked
        Me.txtToko.Properties.ReadOnly = Not bLocked
        Me.txtToko.Properties.Buttons(0).Visible = bLocked
        Me.txtNamaToko.Properties.ReadOnly = True

        Me.dtTgl.Properties.ReadOnly = Not bLocked
        For i As Integer = 0 To Me.GridView1.Columns.Count - 1
            Me.GridView1.Columns(i).OptionsColumn.AllowEdit = bLocked
        Next
        ' The grid's new-item row appears only while editable, so detail lines can be appended
        ' only in add or edit mode.
        If bLocked = False Then
            Me.GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None
        Else
            Me.GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        End If
        ' Always hides the locked label. RefreshData shows it again after loading a voucher that
        ' LockTransaksi reports.
        Me.lblLocked.Visible = False
    End Sub

    ''' <summary>
    ''' Blanks the header fields and labels, then calls RefreshGrid with an empty key so the grid,
    ''' adapter and net total are rebuilt for no voucher.
    ''' </summary>
    Private Sub ClearForm()
        Me.txtVoucher.Text = ""
        Me.txtRef.Text = ""
        Me.txtNamaToko.Text = ""
        Me.txtToko.Text = ""
        Me.dtTgl.Text = ""
        Me.lblCetak.Text = ""
        Me.lblNamaPerkiraan.Text = ""
        RefreshGrid("")
    End Sub

    ''' <summary>
    ''' Loads one header by voucher number. If the header exists, it fills the fields, toggles the
    ''' locked label from LockTransaksi, reloads the detail lines and enables edit and delete. If no
    ''' header matches, the form is cleared. Any error is shown in a message box and leaves the form
    ''' as it was at that point.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Try
            sSQL = "SELECT * FROM TJURNALUMUMA WHERE VOUCHER=@VOUCHER"
            Dim rsLook As New DataSet
            rsLook = GetVoucherDataSet("TJURNALUMUMA", sSQL, sKey)
            If rsLook.Tables("TJURNALUMUMA").Rows.Count > 0 Then
                Me.txtVoucher.Text = rsLook.Tables("TJURNALUMUMA").Rows(0).Item("VOUCHER").ToString
                Me.txtRef.Text = rsLook.Tables("TJURNALUMUMA").Rows(0).Item("REF").ToString
                Me.txtToko.Text = rsLook.Tables("TJURNALUMUMA").Rows(0).Item("CABANG").ToString
                ' TGL is assigned without conversion. A null date raises an error here, which the
                ' handler below reports.
                Me.dtTgl.DateTime = rsLook.Tables("TJURNALUMUMA").Rows(0).Item("TGL")
                Me.lblCetak.Text = rsLook.Tables("TJURNALUMUMA").Rows(0).Item("ICETAK").ToString

                If LockTransaksi(8, Me.txtVoucher.Text, dtTgl.DateTime, False, True) Then
                    Me.lblLocked.Visible = True
                Else
                    Me.lblLocked.Visible = False
                End If

                ' Called after txtVoucher has been filled, because HitungTotal inside RefreshGrid
                ' reads the voucher from the text box rather than from sKey.
                RefreshGrid(Me.txtVoucher.Text)

                Me.cmdUbah.Enabled = True
                Me.cmdHapus.Enabled = True
            Else
                ClearForm()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Re-queries the detail lines with a parameterised SELECT * and binds a fresh DataTable to the
    ''' grid. The command builder attached to the adapter lets SaveGridData derive the insert,
    ''' update and delete commands from that SELECT. It then recomputes the net total from the
    ''' database.
    ''' </summary>
    Public Sub RefreshGrid(ByVal sKey As String)
        Try
            daTrading = New MySqlDataAdapter("SELECT * FROM TJURNALUMUMB WHERE VOUCHER=@VOUCHER", BELREVEX.CELLULAR.CN)
            daTrading.SelectCommand.Parameters.AddWithValue("@VOUCHER", sKey)
            cbTrading = New MySqlCommandBuilder(daTrading)
            dtTrading = New DataTable
            daTrading.Fill(dtTrading)
            Me.grdGrid.DataSource = dtTrading

            HitungTotal()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Function GetVoucherDataSet(ByVal sTable As String, ByVal sQuery As String, ByVal sVoucher As String) As DataSet
        Dim ds As New DataSet
        Using da As New MySqlDataAdapter(sQuery, BELREVEX.CELLULAR.CN)
            da.SelectCommand.Parameters.AddWithValue("@VOUCHER", sVoucher)
            da.Fill(ds, sTable)
        End Using
        Return ds
    End Function

    ''' <summary>
    ''' Escapes a value for placement inside a single-quoted SQL literal. It is used wherever a
    ''' WHERE string is built by concatenation for GetFieldValue, bValidFieldValue or ExecuteSQL.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        Return MySqlHelper.EscapeString(sValue)
    End Function

    ''' <summary>
    ''' Header checks, in this order: the date is present; the date is not later than now; and the
    ''' backdating limit is respected. The limit comes from MSYSTEM.MUNDUR_TGL, and a value of 0 or
    ''' less places no limit. Each failure shows a message, focuses the date field and returns
    ''' False.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            If Me.dtTgl.Text = "" Then
                MsgBox("Tanggal tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                Me.dtTgl.Focus()
                Return False
            ElseIf Me.dtTgl.DateTime > Now Then
                MsgBox("Invalid Periode. Tanggal tidak bisa lebih besar dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                Me.dtTgl.Focus()
                Return False
            Else
                ' A setting of 1 allows 0 days back, which means same-day only. A setting of n
                ' greater than 1 allows n-1 days back. For a new voucher the limit counts from
                ' now; for an edited one it counts from the stored TGL_INPUT.
                Dim iMundur As Integer = GetFieldValue("MSYSTEM", "", "MUNDUR_TGL", "")
                If iMundur = 1 Then
                    ' After this decrement iMundur is 0, so the greater-than-1 block below never
                    ' also runs for a setting of 1.
                    iMundur = iMundur - 1
                    If bEdit = False Then
                        If DateDiff(DateInterval.Day, Me.dtTgl.DateTime, Now) > iMundur Then
                            MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                            Me.dtTgl.Focus()
                            Return False
                        End If
                    Else
                        ' In edit mode the reference date is the header's own TGL_INPUT, which the
                        ' UPDATE in SimpanData never changes. The allowed window is therefore
                        ' fixed when the voucher is first saved.
                        If DateDiff(DateInterval.Day, Me.dtTgl.DateTime, GetFieldValue("TJURNALUMUMA", "VOUCHER='" & SqlText(Me.txtVoucher.Text) & "'", "TGL_INPUT", "")) > iMundur Then
                            MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
                            Me.dtTgl.Focus()
                            Return False
                        End If
                    End If
                End If
                ' Example: MUNDUR_TGL is 3, so iMundur becomes 2. A date whose DateDiff from the
                ' reference is 3 gives 3 > 2 and is rejected. A difference of 2 passes.
                If iMundur > 1 Then
                    iMundur = iMundur - 1
                    If bEdit = False Then
                        If DateDiff(DateInterval.Day, Me.dtTgl.DateTime, Now) > iMundur Then
                            MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & iMundur & "hari (H-" & iMundur & "), dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                            Me.dtTgl.Focus()
                            Return False
                        End If
                    Else
                        If DateDiff(DateInterval.Day, Me.dtTgl.DateTime, GetFieldValue("TJURNALUMUMA", "VOUCHER='" & SqlText(Me.txtVoucher.Text) & "'", "TGL_INPUT", "")) > iMundur Then
                            MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & iMundur & "hari (H-" & iMundur & "), dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
                            Me.dtTgl.Focus()
                            Return False
                        End If
                    End If
                End If
                Return True
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Writes the voucher header to TJURNALUMUMA: the first save adds the row with the input date,
    ''' the user and a print count of 0; later saves rewrite the branch, reference and date.
    ''' </summary>
    Private Sub SimpanData()
        Dim ds As DataSet = GetDataSetParam("TJURNALUMUMA", "SELECT VOUCHER FROM TJURNALUMUMA WHERE VOUCHER=@p0", txtVoucher.Text)
        ' If the lookup yields Nothing, nothing is written, and the caller continues as though the
        ' save happened.
        If ds Is Nothing Then Exit Sub
        If ds.Tables("TJURNALUMUMA").Rows.Count = 0 Then
            ' Only the date part of TGL is stored. TGL_INPUT is taken from the database server's
            ' NOW(), not from the client clock.
            ExecuteSQLParam("INSERT INTO TJURNALUMUMA(VOUCHER,CABANG,NCABANG,REF,TGL,TGL_INPUT,USER_NAME,ICETAK) VALUES (@p0,@p1,@p2,@p3,@p4,NOW(),@p5,0)",
                            txtVoucher.Text, txtToko.Text, txtNamaToko.Text, txtRef.Text, dtTgl.DateTime.Date, sUserName)
        Else
            ' The UPDATE leaves TGL_INPUT, USER_NAME and ICETAK untouched, so the original input
            ' date and the print count survive edits. LOE receives the server time of each update.
            ExecuteSQLParam("UPDATE TJURNALUMUMA SET CABANG=@p1,NCABANG=@p2,REF=@p3,TGL=@p4,LOE=NOW() WHERE VOUCHER=@p0",
                            txtVoucher.Text, txtToko.Text, txtNamaToko.Text, txtRef.Text, dtTgl.DateTime.Date)
        End If
    End Sub

    ''' <summary>
    ''' Abandons add or edit mode. Confirmation is asked only while save is still enabled. On either
    ''' path the voucher's edit lock is released, the fields are made read-only, the buttons return
    ''' to browse mode and the form is cleared. A header already saved by Enter or ValidateRow stays
    ''' in the database.
    ''' </summary>
    Private Sub Batal()
        If Me.cmdSimpan.Enabled = True Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah perubahan data ingin dibatalkan?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                UNLOCKED(eJTrans.JurnalUmum, Me.txtVoucher.Text)
                LockedControl(False)
                setTombol(True)
                ClearForm()
                Me.cmdTambah.Focus()
                Me.cmdPrev.Enabled = True
                Me.cmdNext.Enabled = True
            End If
        Else
            UNLOCKED(eJTrans.JurnalUmum, Me.txtVoucher.Text)
            LockedControl(False)
            setTombol(True)
            ClearForm()
            Me.cmdTambah.Focus()
            Me.cmdPrev.Enabled = True
            Me.cmdNext.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Computes the net as the sum of DEBET minus the sum of KREDIT over the stored detail lines,
    ''' not over the grid. For example, debit 500 and credit 300 give 200, and a balanced voucher
    ''' shows 0. Errors are ignored, so the previous value stays.
    ''' </summary>
    Private Sub HitungTotal()
        Try
            sSQL = "SELECT IFNULL(SUM(DEBET),0)-IFNULL(SUM(KREDIT),0) AS NETTO FROM TJURNALUMUMB WHERE VOUCHER=@VOUCHER"
            Dim rsLook As New DataSet
            rsLook = GetVoucherDataSet("TJURNALUMUMB", sSQL, txtVoucher.Text)
            If rsLook.Tables("TJURNALUMUMB").Rows.Count > 0 Then
                Me.txtNetto.Value = CDbl(rsLook.Tables("TJURNALUMUMB").Rows(0).Item("NETTO"))
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Enter moves focus through the header fields in the order voucher, reference, date.
    ''' </summary>
    Private Sub txtVOUCHER_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtVoucher.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.txtRef.Focus()
        End If
    End Sub

    Private Sub txtRef_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRef.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.dtTgl.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    ''' <summary>
    ''' F1 opens the branch picker. Enter on an empty code opens the same picker, and Enter on a
    ''' filled code validates and saves the header, then moves into the grid. Escape abandons.
    ''' </summary>
    Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' Branch 001 is always listed, using the company name. Branches 002 and 003 are added
            ' with UNION ALL only when their MSYSTEM flags CABANG2 or CABANG3 read "1".
            sSQL = "SELECT '001' AS CABANG,NAMA_PERUSAHAAN AS NCABANG FROM MSYSTEM " & vbCrLf
            If GetFieldValue("MSYSTEM", "", "CABANG2", "").ToString = "1" Then
                sSQL += "UNION ALL " & vbCrLf
                sSQL += "SELECT '002' AS CABANG,NCABANG2 AS NCABANG FROM MSYSTEM" & vbCrLf
            End If
            If GetFieldValue("MSYSTEM", "", "CABANG3", "").ToString = "1" Then
                sSQL += "UNION ALL " & vbCrLf
                sSQL += "SELECT '003' AS CABANG,NCABANG3 AS NCABANG FROM MSYSTEM" & vbCrLf
            End If
            If ShowPrompt("Prompt Cabang", sSQL, "MSYSTEM", New String() {"Kode", "Nama Cabang"}, False, _
            New String() {"NCABANG"}, New Integer() {100, 400}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                ' Setting the code fires txtToko_EditValueChanged, which fills in the branch name.
                Me.txtToko.Text = sValues(0)
            End If

        ElseIf e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                sSQL = "SELECT '001' AS CABANG,NAMA_PERUSAHAAN AS NCABANG FROM MSYSTEM " & vbCrLf
                If GetFieldValue("MSYSTEM", "", "CABANG2", "").ToString = "1" Then
                    sSQL += "UNION ALL " & vbCrLf
                    sSQL += "SELECT '002' AS CABANG,NCABANG2 AS NCABANG FROM MSYSTEM" & vbCrLf
                End If
                If GetFieldValue("MSYSTEM", "", "CABANG3", "").ToString = "1" Then
                    sSQL += "UNION ALL " & vbCrLf
                    sSQL += "SELECT '003' AS CABANG,NCABANG3 AS NCABANG FROM MSYSTEM" & vbCrLf
                End If
                If ShowPrompt("Prompt Cabang", sSQL, "MSYSTEM", New String() {"Kode", "Nama Cabang"}, False, _
                New String() {"NCABANG"}, New Integer() {100, 400}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                    Me.txtToko.Text = sValues(0)
                End If
            Else
                If Not DataIsValid() Then
                    Exit Sub
                Else
                    SimpanData()

                    RefreshGrid(Me.txtVoucher.Text)
                    Me.GridView1.RefreshData()
                    Me.grdGrid.Focus()
                    ' Focuses the second visible column so typing starts on a detail line of the
                    ' header just saved.
                    Me.GridView1.FocusedColumn = Me.GridView1.VisibleColumns.Item(1)
                End If
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    ''' <summary>
    ''' Enter saves the header and moves into the grid, the same way Enter on a filled branch code
    ''' does. Up and Down are marked handled so the arrow keys have no effect in the date editor.
    ''' </summary>
    Private Sub dtTgl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Not DataIsValid() Then
                Exit Sub
            Else
                SimpanData()
                RefreshGrid(txtVoucher.Text)
                Me.GridView1.RefreshData()
                Me.grdGrid.Focus()
                Me.GridView1.FocusedColumn = Me.GridView1.VisibleColumns.Item(1)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        ElseIf e.KeyCode = Keys.Down Then
            e.Handled = True
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Releases the edit lock on whatever voucher is shown, whichever mode the form is in when it
    ''' closes.
    ''' </summary>
    Private Sub frmJurnalUmum_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        UNLOCKED(eJTrans.JurnalUmum, Me.txtVoucher.Text)
    End Sub

    ''' <summary>
    ''' Escape closes the print panel if it is open. Otherwise it closes the form in browse mode, or
    ''' abandons the current voucher when print is enabled. F4, F5, F6, F7, F8 and F12, plus
    ''' Ctrl+Right and Ctrl+Left, click the matching toolbar or navigation button, but only while
    ''' that button is enabled.
    ''' </summary>
    Private Sub frmJurnalUmum_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If PanelCetak.Visible Then
                PanelCetak.Visible = False
            ElseIf cmdTambah.Enabled Then
                Me.Close()
            ElseIf cmdCetak.Enabled Then
                Batal()
                cmdCetak.Enabled = False
            End If
        ElseIf e.KeyCode = Keys.F4 Then
            If Me.cmdTambah.Enabled = True Then
                Me.cmdTambah.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F5 Then
            If Me.cmdUbah.Enabled = True Then
                Me.cmdUbah.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F6 Then
            If Me.cmdHapus.Enabled = True Then
                Me.cmdHapus.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F7 Then
            If Me.cmdTabel.Enabled = True Then
                Me.cmdTabel.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F8 Then
            If Me.cmdCetak.Enabled = True Then
                Me.cmdCetak.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F12 Then
            If Me.cmdSimpan.Enabled = True Then
                Me.cmdSimpan.PerformClick()
            End If
        ElseIf e.Control And e.KeyCode = Keys.Right Then
            If Me.cmdNext.Enabled = True Then
                Me.cmdNext.PerformClick()
            End If
        ElseIf e.Control And e.KeyCode = Keys.Left Then
            If Me.cmdPrev.Enabled = True Then
                Me.cmdPrev.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Starts in browse mode with the fields read-only and print disabled until a voucher is loaded
    ''' or saved.
    ''' </summary>
    Private Sub frmJurnalUmum_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LockedControl(False)
        Me.cmdTambah.Focus()
        SetIconToolbar()

        setTombol(True)

        Me.cmdCetak.Enabled = False
    End Sub

    ''' <summary>
    ''' Resizes the main panel and the grid to follow the form's size.
    ''' </summary>
    Private Sub frmJurnalUmum_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.PanelControl1.Width = Me.Width - 20
        Me.PanelControl1.Height = Me.Height - Me.PanelControl2.Height - 20
        Me.grdGrid.Height = Me.Height - 245
    End Sub

    ''' <summary>
    ''' Starts a new voucher after the permission check. It switches to add mode, disables
    ''' navigation, clears the form, sets today's date and print count 0, and generates the next
    ''' voucher number.
    ''' </summary>
    Private Sub cmdTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTambah.Click
        If Not cekPermission(ModulGlobal.iLevelUser, "GL-T3", CType(1, BELREVEX.CELLULAR.eTipeProses), "") Then
            Exit Sub
        End If

        setTombol(False)
        Me.cmdUbah.Enabled = False
        Me.cmdHapus.Enabled = False
        Me.cmdCetak.Enabled = False
        Me.cmdPrev.Enabled = False
        Me.cmdNext.Enabled = False

        LockedControl(True)

        ClearForm()
        bEdit = False

        ' The date must be set before numbering, because the number takes its year and month from
        ' dtTgl. Changing the date afterwards does not renumber the voucher.
        Me.dtTgl.DateTime = Now

        Me.lblCetak.Text = "0"

        Dim rsLook As New DataSet
        ' Voucher characters 4 to 7 hold the year and characters 9 to 10 hold the month in the
        ' GL-YYYY/MM-NNNNNN layout. The query takes the highest numeric six-digit suffix in that
        ' month and adds 1. For example, if GL-YYYY/MM-000041 is the highest, the new voucher is
        ' GL-YYYY/MM-000042, and a month with no vouchers starts at 000001.
        rsLook = GetDataSet("TJURNALUMUMA", "SELECT IFNULL(MAX(RIGHT(VOUCHER,6)),0)+1 AS KODE FROM TJURNALUMUMA WHERE RIGHT(VOUCHER,6) REGEXP '^-?[0-9]+$' AND SUBSTRING(VOUCHER,4,4)='" & Me.dtTgl.DateTime.Year & "' AND SUBSTRING(VOUCHER,9,2)='" & Me.dtTgl.DateTime.Month.ToString("00") & "'")
        If rsLook.Tables("TJURNALUMUMA").Rows.Count > 0 Then
            Me.txtVoucher.Text = "GL-" & Me.dtTgl.DateTime.Year & "/" & Me.dtTgl.DateTime.Month.ToString("00") & "-" & CInt(rsLook.Tables("TJURNALUMUMA").Rows(0).Item("KODE")).ToString("000000")
        End If

        Me.txtRef.Focus()
    End Sub

    Private Sub cmdBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        setTombol(True)
        ClearForm()
        Me.cmdTambah.Focus()
    End Sub

    ''' <summary>
    ''' Asks before closing while a save is pending. Closing then runs FormClosing, which releases
    ''' the lock.
    ''' </summary>
    Private Sub cmdKeluar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeluar.Click
        If Me.cmdSimpan.Enabled = True Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah anda tetap ingin menutup form ini?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Enters edit mode only if LockTransaksi does not report the voucher, the permission check
    ''' passes and bFakturLocked returns False. LOCKED is called before the mode changes, and save,
    ''' Batal and closing each call UNLOCKED for the same voucher.
    ''' </summary>
    Private Sub cmdUbah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUbah.Click
        If LockTransaksi(8, txtVoucher.Text, dtTgl.DateTime, True, False) Then
            Exit Sub
        End If
        If Not cekPermission(ModulGlobal.iLevelUser, "GL-T3", CType(3, BELREVEX.CELLULAR.eTipeProses), "") Then
            Exit Sub
        End If
        If bFakturLocked(eJTrans.JurnalUmum, Me.txtVoucher.Text) = False Then
            LOCKED(eJTrans.JurnalUmum, Me.txtVoucher.Text)
        Else
            Exit Sub
        End If

        setTombol(False)
        bEdit = True
        Me.cmdCetak.Enabled = False
        Me.cmdUbah.Enabled = False
        Me.cmdHapus.Enabled = False
        Me.cmdTabel.Enabled = False
        Me.cmdPrev.Enabled = False
        Me.cmdNext.Enabled = False
        LockedControl(True)
        ' The branch stays read-only while editing, even though LockedControl(True) just opened
        ' it. The UPDATE still writes the current, unchanged code.
        Me.txtToko.Properties.ReadOnly = True
        Me.txtToko.Properties.Buttons(0).Visible = False

        Me.dtTgl.Focus()
    End Sub

    ''' <summary>
    ''' Validates and writes the header, releases the edit lock and leaves the voucher on screen
    ''' read-only, with print, delete, add, table and navigation enabled.
    ''' </summary>
    Private Sub cmdSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSimpan.Click
        If Not DataIsValid() Then
            Exit Sub
        Else
            SimpanData()
            UNLOCKED(eJTrans.JurnalUmum, Me.txtVoucher.Text)
            Me.cmdSimpan.Enabled = False
            Me.cmdCetak.Enabled = True
            Me.cmdTambah.Enabled = True
            Me.cmdTabel.Enabled = True
            Me.cmdHapus.Enabled = True
            Me.cmdPrev.Enabled = True
            Me.cmdNext.Enabled = True
            LockedControl(False)

            Me.cmdCetak.Focus()
        End If
    End Sub

    Private Sub cmdTabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTabel.Click
        sSQL = "SELECT A.VOUCHER AS BUKTI,A.REF,A.TGL,IFNULL(SUM(B.DEBET),0) AS DEBET,IFNULL(SUM(B.KREDIT),0) AS KREDIT,A.ICETAK "
        ' The LEFT JOIN keeps headers that have no detail lines, and their sums become 0. When
        ' bAdaToko is set, the list is limited to the current sToko branch.
        sSQL = sSQL & "FROM TJURNALUMUMA A LEFT JOIN TJURNALUMUMB B ON A.VOUCHER=B.VOUCHER " & IIf(bAdaToko = False, "", "WHERE CABANG='" & SqlText(sToko) & "' ")
        sSQL += "GROUP BY A.VOUCHER,A.REF,A.TGL,A.ICETAK "

        If ShowPrompt("Prompt Jurnal Umum", sSQL, "TJURNALUMUMA", _
        New String() {"Voucher", "Ref", "Tanggal", "Debet", "Kredit", "Cetak"}, True, _
        New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 150, 150, 60}, _
        New Boolean() {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            ' The picked voucher number comes back in sValues(0). Loading it makes printing
            ' available.
            RefreshData(sValues(0))
            Me.cmdCetak.Enabled = True
            Me.cmdTambah.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Deletes a voucher header after the lock, permission and bFakturLocked checks and two
    ''' confirmations. The delete is refused while any detail line still exists for the voucher.
    ''' </summary>
    Private Sub cmdHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHapus.Click
        If LockTransaksi(8, txtVoucher.Text, dtTgl.DateTime, True, False) Then
            Exit Sub
        End If
        If Not cekPermission(ModulGlobal.iLevelUser, "GL-T3", CType(2, BELREVEX.CELLULAR.eTipeProses), "") Then
            Exit Sub
        End If
        If bFakturLocked(eJTrans.JurnalUmum, Me.txtVoucher.Text) Then Exit Sub

        If MsgBox("VOUCHER '" & Me.txtVoucher.Text & "' akan di hapus?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian") = MsgBoxResult.Yes Then
            If MsgBox("Anda yakin ingin menghapus data di atas?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian") = MsgBoxResult.Yes Then
                If bValidFieldValue("TJURNALUMUMB", "VOUCHER='" & SqlText(Me.txtVoucher.Text) & "'") Then
                    MsgBox("Hapus Detil Jurnal Umum dahulu.", MsgBoxStyle.Information, "Pesan")
                    Exit Sub
                End If

                sSQL = "DELETE FROM TJURNALUMUMA WHERE VOUCHER='" & SqlText(Me.txtVoucher.Text) & "'"
                ExecuteSQL(sSQL)

                LockedControl(False)
                setTombol(True)
                ClearForm()
                Me.cmdTambah.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Printing requires at least one grid row. The print panel is centred on the form, and its
    ''' second button takes focus as the default choice.
    ''' </summary>
    Private Sub cmdCetak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCetak.Click
        If Not cekPermission(ModulGlobal.iLevelUser, "GL-T3", CType(4, BELREVEX.CELLULAR.eTipeProses), "") Then
            Exit Sub
        End If

        If GridView1.RowCount < 1 Then
            MsgBox("Tidak ada detil yang bisa di cetak.", MsgBoxStyle.Information, "Message")
        Else
            Me.panelMedia.Visible = True

            Me.PanelCetak.Location = New System.Drawing.Point(Me.Width / 2 - Me.PanelCetak.Width / 2, Me.Height / 2 - Me.PanelCetak.Height / 2)
            Me.PanelCetak.Visible = True

            Me.SimpleButton2.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Acts only when the grid reports more than one row and the focus is not on the new-item row.
    ''' After confirmation the line is deleted straight from TJURNALUMUMB by RECNUM, then the grid
    ''' and total are reloaded.
    ''' </summary>
    Private Sub DeleteGrid()
        If Me.GridView1.RowCount <= 1 Then
            Exit Sub
        End If
        If Me.GridView1.IsNewItemRow(Me.GridView1.FocusedRowHandle) = True Then
            Exit Sub
        End If

        If MsgBox("Apakah anda yakin ingin menghapus pembayaran ini?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Message") = MsgBoxResult.Yes Then
            sSQL = "DELETE FROM TJURNALUMUMB WHERE RECNUM=" & CInt(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM")) & ""
            ExecuteSQL(sSQL)

            RefreshGrid(txtVoucher.Text)
        End If
    End Sub

    ''' <summary>
    ''' Sets TOTAL on the focused row to HARGA times QTY. For example, 2500 times 4 gives 10000. A
    ''' missing or non-numeric value is reported in a message box.
    ''' </summary>
    Private Sub HitTotalGrid()
        Try
            Dim dTotal As Double
            dTotal = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")) * CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY"))
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, "TOTAL", dTotal)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Leaving an empty NAMA cell saves the header if needed, then opens the detail dialog.
    ''' sRecordNumber is empty for a new row or a negative row handle, and holds the row's RECNUM
    ''' otherwise. On Error Resume Next skips any failing statement and carries on.
    ''' </summary>
    Private Sub GridView1_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles GridView1.FocusedColumnChanged
        On Error Resume Next
        Select Case e.PrevFocusedColumn.FieldName
            Case "NAMA"
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString = "" Then
                    If Not CekHeader() Then
                        Exit Sub
                    End If

                    If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then
                        sRecordNumber = ""
                    ElseIf GridView1.FocusedRowHandle < 0 Then
                        sRecordNumber = ""
                    Else
                        sRecordNumber = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
                    End If

                    frmJurnalUmumInput.ShowDialog()

                    grdGrid.Focus()
                End If
        End Select
    End Sub

    Private Sub GridView1_InvalidRowException(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles GridView1.InvalidRowException
        ' Stops the grid from showing its own error prompt when ValidateRow rejects a row. The row
        ' stays open for correction.
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.NoAction
    End Sub

    ''' <summary>
    ''' Delete removes the focused detail line. Escape discards pending edits to the current row.
    ''' Both keys act only when the grid has rows.
    ''' </summary>
    Private Sub GridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyDown
        If GridView1.RowCount > 0 Then
            If e.KeyCode = Keys.Delete Then
                DeleteGrid()
            ElseIf e.KeyCode = Keys.Escape Then
                GridView1.CancelUpdateCurrentRow()
            End If
        End If
    End Sub

    Private Sub GridView1_ValidateRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles GridView1.ValidateRow
        ' A detail line needs a stored header, so an unsaved header is validated and saved first.
        ' If validation fails, the row is rejected.
        If Not bValidFieldValue("TJURNALUMUMA", "VOUCHER='" & SqlText(Me.txtVoucher.Text) & "'") Then
            If Not DataIsValid() Then
                e.Valid = False
                Exit Sub
            Else
                SimpanData()
            End If
        End If

        ' A pending bPromptGrid rejects this row once and skips the NAMA check and the total.
        Dim View As DevExpress.XtraGrid.Views.Base.ColumnView = sender
        If bPromptGrid = True Then
            bPromptGrid = False
            e.Valid = False
        Else
            For Each colGrid As DevExpress.XtraGrid.Columns.GridColumn In GridView1.Columns
                If colGrid.FieldName = "NAMA" Then
                    ' Or evaluates both tests, and DBNull.ToString gives an empty string, so an
                    ' empty cell fails either way.
                    If IsDBNull(View.GetRowCellValue(e.RowHandle, "NAMA")) Or View.GetRowCellValue(e.RowHandle, "NAMA").ToString = "" Then
                        e.Valid = False
                        MsgBox("Barang tidak boleh kosong.", MsgBoxStyle.Information, "Message")
                        GridView1.FocusedColumn = GridView1.Columns("NAMA")
                        Exit Sub
                    End If
                End If
            Next

            ' Runs only for rows that pass the NAMA check.
            HitTotalGrid()
        End If
    End Sub

    ''' <summary>
    ''' Each committed grid row is written to the database immediately.
    ''' </summary>
    Private Sub GridView1_RowUpdated(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView1.RowUpdated
        SaveGridData()
    End Sub
    ''' <summary>
    ''' Closes the active editor and commits the focused row. Only if that commit succeeds does
    ''' Update push every pending insert, update and delete in dtTrading to TJURNALUMUMB. The grid
    ''' is then reloaded either way, which replaces dtTrading and recomputes the total.
    ''' </summary>
    Private Sub SaveGridData()
        Try
            Dim ColView As DevExpress.XtraGrid.Views.Base.ColumnView = grdGrid.FocusedView
            ColView.CloseEditor()
            If ColView.UpdateCurrentRow Then
                Dim objBuild As New MySqlCommandBuilder(daTrading)
                daTrading.UpdateCommand = objBuild.GetUpdateCommand()
                daTrading.Update(dtTrading)
            End If

            RefreshGrid(txtVoucher.Text)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Handles the account column's lookup button. It does what leaving an empty NAMA cell does,
    ''' but first makes the dialog's txtAccount2 read-only and hides its button on the same form
    ''' instance that ShowDialog then displays.
    ''' </summary>
    Private Sub reLookFaktur_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles reLookPerkiraan.ButtonClick
        If Not CekHeader() Then
            Exit Sub
        Else
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then
                sRecordNumber = ""
            ElseIf GridView1.FocusedRowHandle < 0 Then
                sRecordNumber = ""
            Else
                sRecordNumber = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
            End If

            With frmJurnalUmumInput
                .txtAccount2.Properties.ReadOnly = True
                .txtAccount2.Properties.Buttons(0).Visible = False
            End With

            frmJurnalUmumInput.ShowDialog()

            grdGrid.Focus()
        End If
    End Sub

    ''' <summary>
    ''' F1 and Enter in the account editor both save the header if needed, set sRecordNumber from
    ''' the focused row and open the detail dialog.
    ''' </summary>
    Private Sub reLookFaktur_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles reLookPerkiraan.KeyDown
        If e.KeyCode = Keys.F1 Then
            If Not CekHeader() Then
                Exit Sub
            End If

            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then
                sRecordNumber = ""
            ElseIf GridView1.FocusedRowHandle < 0 Then
                sRecordNumber = ""
            Else
                sRecordNumber = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
            End If

            frmJurnalUmumInput.ShowDialog()
        ElseIf e.KeyCode = Keys.Enter Then
            If Not CekHeader() Then
                Exit Sub
            End If

            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then
                sRecordNumber = ""
            ElseIf GridView1.FocusedRowHandle < 0 Then
                sRecordNumber = ""
            Else
                sRecordNumber = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
            End If

            frmJurnalUmumInput.ShowDialog()
        End If

        ' Runs for every key, not only F1 and Enter, so focus returns to the grid after any key in
        ' the editor.
        grdGrid.Focus()
    End Sub

    ''' <summary>
    ''' Prints the voucher with the FPembayaran report, which differs from SimpleButton2 only in the
    ''' sixth ShowReportRibbon argument (False here). DoEvents lets the print panel disappear before
    ''' the report loads. Afterwards the header is reread, including ICETAK for lblCetak.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Dim sVoucher As String = txtVoucher.Text

        Me.PanelCetak.Visible = False
        Me.panelMedia.Visible = True

        Me.cmdCetak.Focus()
        System.Windows.Forms.Application.DoEvents()

        Dim dSaldo As Double = 0
        Dim rsLook As New DataSet
        rsLook = GetVoucherDataSet("TJURNALUMUMB", "SELECT IFNULL(SUM(DEBET),0) AS SALDO FROM TJURNALUMUMB WHERE VOUCHER=@VOUCHER", Me.txtVoucher.Text)
        ' SUM with IFNULL always returns exactly one row, so Rows(0) exists even when the voucher
        ' has no lines.
        dSaldo = rsLook.Tables("TJURNALUMUMB").Rows(0).Item("SALDO")

        Dim sName(1) As String
        Dim sValue(1) As String
        sName(0) = "NamaPerusahaan" : sValue(0) = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString
        ' The amount-in-words parameter is built from the debit total only.
        sName(1) = "Terbilang" : sValue(1) = TERBILANG(dSaldo)

        ' The BinaryOperator turns into a criteria string that limits the report to this voucher,
        ' with the value quoted by DevExpress.
        ShowReportRibbon(Application.StartupPath & "\Report\FPembayaran.repx", New DevExpress.Data.Filtering.BinaryOperator("VOUCHER", sVoucher, DevExpress.Data.Filtering.BinaryOperatorType.Equal).ToString(), sName, sValue, "Print Bukti Pengeluaran", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)

        bPrint = False
        RefreshData(txtVoucher.Text)
    End Sub

    ''' <summary>
    ''' Same print path as SimpleButton1, with True as the sixth ShowReportRibbon argument.
    ''' </summary>
    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Dim sVoucher As String = txtVoucher.Text

        Me.PanelCetak.Visible = False
        Me.panelMedia.Visible = True

        Me.cmdCetak.Focus()
        System.Windows.Forms.Application.DoEvents()

        Dim dSaldo As Double = 0
        Dim rsLook As New DataSet
        rsLook = GetVoucherDataSet("TJURNALUMUMB", "SELECT IFNULL(SUM(DEBET),0) AS SALDO FROM TJURNALUMUMB WHERE VOUCHER=@VOUCHER", Me.txtVoucher.Text)
        dSaldo = rsLook.Tables("TJURNALUMUMB").Rows(0).Item("SALDO")

        Dim sName(1) As String
        Dim sValue(1) As String
        sName(0) = "NamaPerusahaan" : sValue(0) = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString
        sName(1) = "Terbilang" : sValue(1) = TERBILANG(dSaldo)

        ShowReportRibbon(Application.StartupPath & "\Report\FPembayaran.repx", New DevExpress.Data.Filtering.BinaryOperator("VOUCHER", sVoucher, DevExpress.Data.Filtering.BinaryOperatorType.Equal).ToString(), sName, sValue, "Print Bukti Pengeluaran", True, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)

        bPrint = False
        RefreshData(txtVoucher.Text)
    End Sub

    ''' <summary>
    ''' The branch lookup button opens the same branch picker as F1.
    ''' </summary>
    Private Sub txtToko_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        sSQL = "SELECT '001' AS CABANG,NAMA_PERUSAHAAN AS NCABANG FROM MSYSTEM " & vbCrLf
        If GetFieldValue("MSYSTEM", "", "CABANG2", "").ToString = "1" Then
            sSQL += "UNION ALL " & vbCrLf
            sSQL += "SELECT '002' AS CABANG,NCABANG2 AS NCABANG FROM MSYSTEM" & vbCrLf
        End If
        If GetFieldValue("MSYSTEM", "", "CABANG3", "").ToString = "1" Then
            sSQL += "UNION ALL " & vbCrLf
            sSQL += "SELECT '003' AS CABANG,NCABANG3 AS NCABANG FROM MSYSTEM" & vbCrLf
        End If
        If ShowPrompt("Prompt Cabang", sSQL, "MSYSTEM", New String() {"Kode", "Nama Cabang"}, False, _
        New String() {"NCABANG"}, New Integer() {100, 400}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            Me.txtToko.Text = sValues(0)
        End If

    End Sub

    ''' <summary>
    ''' The in-grid delete button follows the same rules as the Delete key.
    ''' </summary>
    Private Sub repDelete_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repDelete.ButtonClick
        DeleteGrid()
    End Sub

    ''' <summary>
    ''' Asks GetFakturFromNavigation for the neighbouring voucher; True is passed here and False in
    ''' cmdPrev. An empty result leaves the form unchanged.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        Dim sKode As String = GetFakturFromNavigation(Trans.TJURNALUMUMA, txtVoucher.Text, True)
        If sKode <> "" Then
            bDariNavigasi = True
            RefreshData(sKode)
            bDariNavigasi = False
        End If
    End Sub

    Private Sub cmdPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrev.Click
        Dim sKode As String = GetFakturFromNavigation(Trans.TJURNALUMUMA, txtVoucher.Text, False)
        If sKode <> "" Then
            bDariNavigasi = True
            RefreshData(sKode)
            bDariNavigasi = False
        End If
    End Sub

    ''' <summary>
    ''' ROW_NO shows the 1-based data-source index followed by a dot, so index 0 shows "1.". The
    ''' numbers follow the data-source order rather than the display order. A negative index, as on
    ''' the new-item row, shows the current row count instead.
    ''' </summary>
    Private Sub GridView1_CustomColumnDisplayText(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        Dim column As DevExpress.XtraGrid.Columns.GridColumn = e.Column

        If column.Name = "ROW_NO" Then
            If e.ListSourceRowIndex >= 0 Then
                e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
            Else
                e.DisplayText = GridView1.RowCount.ToString & "."
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the account description from MPERKIRAAN for the focused line's PERKIRAAN code, or
    ''' blank on the new-item row. Errors are ignored, so the previous text stays.
    ''' </summary>
    Private Sub GridView1_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GridView1.FocusedRowChanged
        Try
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = False Then
                lblNamaPerkiraan.Text = GetFieldValue("MPERKIRAAN", "KODE='" & SqlText(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "PERKIRAAN").ToString) & "'", "KET", "").ToString
            Else
                lblNamaPerkiraan.Text = ""
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtRef_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtRef.EditValueChanged

    End Sub

    Private Sub dtTgl_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles dtTgl.EditValueChanged

    End Sub

    ''' <summary>
    ''' Maps branch code 001, 002 or 003 to its name field in MSYSTEM, and any other code to blank.
    ''' This also runs when RefreshData fills txtToko, so a loaded voucher shows the current MSYSTEM
    ''' name rather than its stored NCABANG.
    ''' </summary>
    Private Sub txtToko_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtToko.EditValueChanged
        Select Case txtToko.Text
            Case "001"
                txtNamaToko.Text = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString
                Exit Select
            Case "002"
                txtNamaToko.Text = GetFieldValue("MSYSTEM", "", "NCABANG2", "").ToString
                Exit Select
            Case "003"
                txtNamaToko.Text = GetFieldValue("MSYSTEM", "", "NCABANG3", "").ToString
                Exit Select
            Case Else
                txtNamaToko.Text = ""
                Exit Select
        End Select
    End Sub

    ''' <summary>
    ''' Returns True when the header already exists or was just saved, and False only when
    ''' DataIsValid rejects it. The grid is reloaded after the save so the adapter and total are
    ''' bound to the saved voucher before detail entry.
    ''' </summary>
    Private Function CekHeader() As Boolean
        If Not bValidFieldValue("TJURNALUMUMA", "VOUCHER='" & SqlText(Me.txtVoucher.Text) & "'") Then
            If Not DataIsValid() Then
                Return False
            Else
                SimpanData()

                RefreshGrid(txtVoucher.Text)
                Me.GridView1.RefreshData()
            End If
        End If

        Return True
    End Function
End Class
