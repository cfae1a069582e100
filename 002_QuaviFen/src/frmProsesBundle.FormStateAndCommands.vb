' Runs a bundle transaction form that loads a header from TBUNDLEA and its detail lines from
' TBUNDLEB into the grid, and switches between browse and edit modes. setTombol and LockedControl
' flip the toolbar buttons and field editability together, so every mode change goes through them.
' Edit mode takes a record lock with LOCKED, and Escape, closing the form and saving all release
' it with UNLOCKED. Saving writes the header, creates or refreshes the linked purchase invoice,
' then recomputes that invoice's NETTO from its TBELIB lines.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraPrinting
Imports MySql.Data.MySqlClient

Partial Public Class frmProsesBundle
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Loads the detail rows for one invoice into dtRetail and binds them to the grid. The adapter
    ''' and command builder are kept in form fields so the builder can generate insert, update and
    ''' delete commands when the table is written back later. A Nothing key is turned into "", so
    ''' ClearForm's call binds a table with the columns but only rows whose NO_FAKTUR is empty.
    ''' </summary>
    Sub RefreshGrid(ByVal sKey As String)

        Try
            sSQL = "SELECT * FROM TBUNDLEB WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(If(sKey, "")) & "'"

            daRetail = New MySqlDataAdapter(sSQL, CN)
            cbRetail = New MySqlCommandBuilder(daRetail)

            dtRetail = New DataTable
            daRetail.Fill(dtRetail)
            grdGrid.DataSource = dtRetail
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try

    End Sub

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
    ''' True is browse mode: Add and Table are on, while Edit, Delete and Save are off and the
    ''' fields are read-only. False is the reverse. The argument is negated before going to
    ''' LockedControl because that method treats True as editable.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        'Check = True, Enabled
        'Check = False, Disabled

        cmdTambah.Enabled = bCheck
        cmdTabel.Enabled = bCheck
        cmdUbah.Enabled = Not (bCheck)
        cmdHapus.Enabled = Not (bCheck)
        cmdSimpan.Enabled = Not (bCheck)
        LockedControl(Not (bCheck))
    End Sub

    Private Sub ClearForm()
        txtFaktur.Text = ""
        txtFakturBeli.Text = ""
        txtRef.Text = ""
        dtTgl.Text = ""
        txtSupp.Text = ""
        txtGD_d.Text = ""
        RefreshGrid("")
    End Sub
    ''' <summary>
    ''' bLocked True makes the fields and grid columns editable, shows their lookup buttons and adds
    ''' a new-item row at the bottom of the grid; False removes all three.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        Dim i As Integer


        ' The invoice number always stays read-only, because it only comes from GetAutoNumber or
        ' from a loaded record.
        txtFaktur.Properties.ReadOnly = True

        txtRef.Properties.ReadOnly = Not (bLocked)
        dtTgl.Properties.ReadOnly = Not (bLocked)
        txtSupp.Properties.ReadOnly = Not (bLocked)
        txtSupp.Properties.Buttons(0).Visible = bLocked

        txtGD_d.Properties.ReadOnly = Not (bLocked)
        txtGD_d.Properties.Buttons(0).Visible = bLocked

        For i = 0 To GridView1.Columns.Count - 1

            GridView1.Columns.Item(i).OptionsColumn.AllowEdit = bLocked

        Next i

        If Not bLocked Then
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None
        Else
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        End If
    End Sub
    ''' <summary>
    ''' Fills the header from the first TBUNDLEA row with this number, then loads its detail lines.
    ''' If no row matches, the form is cleared instead.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Try

            sSQL = "SELECT * FROM TBUNDLEA WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(If(sKey, "")) & "'"


            Dim rs As New DataSet
            rs = GetDataSet("TBUNDLEA", sSQL)


            If rs.Tables("TBUNDLEA").Rows.Count > 0 Then
                With rs.Tables("TBUNDLEA")

                    txtFaktur.Text = .Rows(0)("NO_FAKTUR").ToString
                    txtFakturBeli.Text = .Rows(0)("FAKTUR_BELI").ToString
                    txtRef.Text = .Rows(0)("REF").ToString
                    ' TGL is assigned without conversion, so a NULL date raises an exception,
                    ' which the Catch below reports.
                    dtTgl.DateTime = .Rows(0)("TGL")
                    txtSupp.Text = .Rows(0)("SUPP").ToString
                    txtGD_d.Text = .Rows(0)("GD").ToString

                    RefreshGrid(sKey)

                    ' Edit and Delete become available only once a record has actually been found.
                    cmdUbah.Enabled = True
                    cmdHapus.Enabled = True
                End With
            Else
                ClearForm()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        End Try

    End Sub
    ''' <summary>
    ''' Runs its checks in a fixed order: supplier filled, supplier exists in MSUPPLIER, warehouse
    ''' filled, warehouse exists in MGUDANG. The first failure shows a message, focuses that field
    ''' and returns False. If an exception occurs, the message is shown and the function falls
    ''' through to Boolean's default, False.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try

            With Me

                If txtSupp.Text = "" Then
                    MsgBox("Pilih Supplier dahulu.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Validasi")
                    txtSupp.Focus()
                    Return False
                End If

                If Not (bValidFieldValue("MSUPPLIER", "KODE='" & MySqlHelper.EscapeString(txtSupp.Text) & "'")) Then
                    MsgBox("Salah pengisian di kolom Supplier.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Validasi")
                    txtSupp.Focus()
                    Return False
                End If

                If txtGD_d.Text = "" Then
                    MsgBox("Pilih Gudang dahulu.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Validasi")
                    txtGD_d.Focus()
                    Return False
                End If

                If Not (bValidFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(txtGD_d.Text) & "'")) Then
                    MsgBox("Salah pengisin di kolom Gudang.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Validasi")
                    txtGD_d.Focus()
                    Return False
                End If

                Return True
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        End Try
    End Function
    ''' <summary>
    ''' Enter moves focus from reference to date, and the next handler moves it from date to
    ''' supplier, giving keyboard entry in that order.
    ''' </summary>
    Private Sub txtRef_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRef.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl.Focus()
        End If
    End Sub
    Private Sub dtTgl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSupp.Focus()
        End If
    End Sub
    Private Sub frmProsesBundle_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        cmdTambah.Focus()
    End Sub
    ''' <summary>
    ''' Releases any lock held on the current invoice, whichever path closed the form.
    ''' </summary>
    Private Sub frmProsesBundle_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        UNLOCKED(eJTrans.Bundle, txtFaktur.Text)
    End Sub

    Private Sub frmProsesBundle_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        ' Escape always releases the lock. In browse mode, where Add is enabled, it then closes
        ' the form; otherwise it cancels the edit and returns to browse mode.
        If e.KeyCode = Keys.Escape Then
            UNLOCKED(eJTrans.Bundle, txtFaktur.Text)
            If cmdTambah.Enabled = True Then
                Me.Close()
            Else
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
            End If

        ElseIf e.KeyCode = Keys.F4 Then
            If cmdTambah.Enabled = True Then
                cmdTambah.PerformClick()
            End If

        ElseIf e.KeyCode = Keys.F5 Then
            If cmdUbah.Enabled = True Then
                cmdUbah.PerformClick()
            End If

        ElseIf e.KeyCode = Keys.F6 Then
            If cmdHapus.Enabled = True Then
                cmdHapus.PerformClick()
            End If

        ElseIf e.KeyCode = Keys.F7 Then
            If cmdTabel.Enabled = True Then
                cmdTabel.PerformClick()
            End If

        ElseIf e.KeyCode = Keys.F8 Then
            If cmdCetak.Enabled = True Then
                cmdCetak.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F12 Then
            If cmdSimpan.Enabled = True Then
                cmdSimpan.PerformClick()
            End If
        End If
    End Sub

    Private Sub frmProsesBundle_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmdTambah.Focus()
        SetIconToolbar()
        setTombol(True)
        ' Print stays disabled until a record is saved or picked from the table.
        cmdCetak.Enabled = False
    End Sub

    Private Sub frmProsesBundle_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

    End Sub

    Private Sub cmdTambah_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTambah.Click
        ' Stops here when the user's level lacks Add permission for "T23".
        If cekPermission(iLevelUser, "T23", eTipeProses.Add) = False Then Exit Sub

        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdCetak.Enabled = False
        ClearForm()
        bEdit = False
        ' The date is set before numbering because GetAutoNumber receives it.
        dtTgl.DateTime = Now
        txtFaktur.Text = GetAutoNumber(eJTrans.Bundle, dtTgl.DateTime)
        txtRef.Focus()
    End Sub
    Private Sub cmdBatal_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        setTombol(True)
        ClearForm()
        cmdTambah.Focus()
    End Sub

    Private Sub cmdKeluar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub

    Private Sub cmdUbah_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUbah.Click
        If cekPermission(iLevelUser, "T23", eTipeProses.Edit) = False Then Exit Sub

        ' When the invoice is already locked, the handler exits without any message and the form
        ' stays in browse mode.
        If Not bFakturLocked(eJTrans.Bundle, txtFaktur.Text) Then
            LOCKED(eJTrans.Bundle, txtFaktur.Text)
        Else
            Exit Sub

        End If

        setTombol(False)
        bEdit = True
        cmdUbah.Enabled = False
        cmdTabel.Enabled = False
        cmdCetak.Enabled = False
        cmdHapus.Enabled = False
        ' While editing, the item group and item code lookups are kept read-only.
        txtKlpBarang.Properties.ReadOnly = True
        txtKlpBarang.Properties.Buttons(0).Visible = False
        txtKodeBarang.Properties.ReadOnly = True
        txtKodeBarang.Properties.Buttons(0).Visible = False
        txtRef.Focus()
    End Sub

    ''' <summary>
    ''' Runs in this order: save the header, return to browse mode, release the lock, create or
    ''' refresh the purchase invoice, then total it. CreateFakturBeli gets True when no purchase
    ''' invoice number is present yet.
    ''' </summary>
    Private Sub cmdSimpan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSimpan.Click
        SimpanData()
        setTombol(True)
        UNLOCKED(eJTrans.Bundle, txtFaktur.Text)
        cmdTabel.Enabled = True
        cmdCetak.Enabled = True

        If txtFakturBeli.Text = "" Then
            CreateFakturBeli(True)
        Else
            CreateFakturBeli(False)
        End If

        ' NETTO becomes the sum of TOTAL over that invoice's TBELIB rows, or 0 when there are
        ' none. For example, lines of 1500.5 and 250 give NETTO=1750.5. The invariant culture
        ' keeps the decimal point a dot whatever the machine's locale.
        sSQL = "UPDATE TBELIA SET NETTO=" & CDbl(GetFieldValue("TBELIB", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtFakturBeli.Text) & "'", "IFNULL(SUM(TOTAL),0)")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtFakturBeli.Text) & "'"
        ExecuteSQL(sSQL)

    End Sub

    Private Sub cmdTabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTabel.Click
        sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,A.NSUPP,A.GD,A.USER_NAME FROM TBUNDLEA A "

        If bONLINE Then
            ' In online mode the list is limited to the current month and year.
            sSQL = sSQL & "WHERE MONTH(A.TGL)='" & Now.Month & "' AND YEAR(A.TGL)='" & Now.Year & "' "
        End If

        If ShowPrompt("Prompt Proses Bundle", sSQL, "TBUNDLEA", _
                            New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Gudang", "User"}, _
                            IIf(Not bAdaToko, False, True),
                            New String() {"NO_FAKTUR DESC"}, _
                            New Integer() {150, 200, 100, 350, 80, 150}, New Boolean() {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Bundle) Then

            ' sValues(0) holds the first column of the chosen row, BUKTI, which is NO_FAKTUR.
            RefreshData(sValues(0))
            cmdTambah.Focus()
            cmdCetak.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Saves the header with its supplier and warehouse; the purchase invoice that
    ''' CreateFakturBeli makes is written to FAKTUR_BELI there.
    ''' </summary>
    Private Sub SimpanData()
        ' The parameters are positional: @p0 is the invoice number and @p6 is the user. If the
        ' number already exists in TBUNDLEA, an UPDATE is used instead, which leaves the NO_FAKTUR
        ' and USER_NAME columns unchanged.
        Dim sQuery As String = "INSERT INTO TBUNDLEA(NO_FAKTUR,REF,TGL,SUPP,NSUPP,GD,USER_NAME) VALUES (@p0,@p1,@p2,@p3,@p4,@p5,@p6)"
        If bValidFieldValue("TBUNDLEA", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'") Then
            sQuery = "UPDATE TBUNDLEA SET REF=@p1,TGL=@p2,SUPP=@p3,NSUPP=@p4,GD=@p5 WHERE NO_FAKTUR=@p0"
        End If
        ExecuteSQLParam(sQuery, txtFaktur.Text, txtRef.Text, dtTgl.DateTime, txtSupp.Text, txtNamaSupp.Text, txtGD_d.Text, sUserName)
    End Sub

End Class
