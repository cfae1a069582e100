' Edits one spare-part line of a replacement-return document in TGANTIRETUR2C and then updates the
' totals on the parent return line in TGANTIRETUR2B. Load calls RefreshData, which fills the form
' from an existing row or clears it, and sets bEdit, which decides where focus starts. The user
' picks an item and a warehouse through prompt dialogs. Changing qty or price recalculates the
' total. Saving first runs DataIsValid, then SimpanData inserts the row, recalculates stock and
' totals, and refreshes the grids of frmGantiRetur2InputSP and frmGantiRetur2.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Controls
Imports BELREVEX
Public Class frmGantiRetur2InputSP2
    ''' <summary>
    ''' Set by the caller before the form loads. It is used as the RECNUM key when loading and as
    ''' RECNUM_SN when saving; an empty value opens the form for a new entry.
    ''' </summary>
    Public sRecnumSP As String = ""
    ''' <summary>
    ''' True after RefreshData has loaded an existing row. The Activated handler uses it to start
    ''' focus on qty instead of on the spare part.
    ''' </summary>
    Private bEdit As Boolean = False
    ''' <summary>
    ''' Resets only the entry fields. txtKLP, txtKODE and the warehouse name are left as they are,
    ''' although the name refreshes when txtGD changes.
    ''' </summary>
    Private Sub ClearForm()
        txtSparePart.Text = ""
        txtGD.Text = ""
        txtQty.Value = 0
        txtHarga.Value = 0
        txtTotal.Value = 0
    End Sub

    ''' <summary>
    ''' Passing True makes spare part and warehouse editable and shows their lookup buttons; passing
    ''' False locks both and hides the buttons. Qty and price stay editable in both cases.
    ''' </summary>
    Private Sub ControlLocked(ByVal blocked As Boolean)
        txtSparePart.Properties.ReadOnly = Not blocked
        txtSparePart.Properties.Buttons(0).Visible = blocked
        txtGD.Properties.ReadOnly = Not blocked
        txtGD.Properties.Buttons(0).Visible = blocked
        txtQty.Properties.ReadOnly = False
        txtHarga.Properties.ReadOnly = False
    End Sub

    ''' <summary>
    ''' Any exception is shown in a message box, and the form keeps whatever values it already had.
    ''' </summary>
    Private Sub RefreshData()
        Try
            sSQL = "SELECT * FROM TGANTIRETUR2C "
            If sRecnumSP = "" Then
                ' WHERE 1=0 returns an empty table that still has its columns, so the Rows.Count
                ' test below falls into the clear-form branch.
                sSQL = sSQL & "WHERE 1=0"
            Else
                sSQL = sSQL & "WHERE(RECNUM = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(sRecnumSP) & "')"
            End If
            Dim ds As New DataSet
            ds = GetDataSet("TGANTIRETUR2C", sSQL)
            If ds.Tables("TGANTIRETUR2C").Rows.Count > 0 Then

                txtSparePart.Text = ds.Tables("TGANTIRETUR2C").Rows(0).Item("NAMA").ToString
                txtKLP.Text = ds.Tables("TGANTIRETUR2C").Rows(0).Item("KLP").ToString
                txtKODE.Text = ds.Tables("TGANTIRETUR2C").Rows(0).Item("KODE").ToString

                txtGD.Text = ds.Tables("TGANTIRETUR2C").Rows(0).Item("GD").ToString
                txtQty.Value = CDbl(ds.Tables("TGANTIRETUR2C").Rows(0).Item("QTY"))
                txtHarga.Value = CDbl(ds.Tables("TGANTIRETUR2C").Rows(0).Item("HARGA"))
                ' An existing line keeps its item and warehouse; only qty and price can be
                ' changed.
                ControlLocked(False)
                bEdit = True
            Else
                ' No matching row puts the form in new-entry mode, with item and warehouse open
                ' for selection.
                ClearForm()
                ControlLocked(True)
                bEdit = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Runs each time the form is activated, so focus returns to the same field when the user comes
    ''' back to the form.
    ''' </summary>
    Private Sub frmGantiRetur2InputSP2_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If bEdit Then
            txtQty.Focus()
        Else
            txtSparePart.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Enter is turned into a Tab keystroke so the user can move through the fields with Enter;
    ''' Escape closes the form.
    ''' </summary>
    Private Sub frmGantiRetur2InputSP2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The button images come from the main form's image list; the data is loaded after them.
    ''' </summary>
    Private Sub frmGantiRetur2InputSP2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmdSimpan.ImageList = frmUtama.ToolbarImageList2
        cmdSimpan.ImageIndex = 6
        cmdKeluar.ImageList = frmUtama.ToolbarImageList2
        cmdKeluar.ImageIndex = 7
        RefreshData()
    End Sub

    Private Sub txtGD_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        ' The filter keeps warehouses whose TIPE is not '1'; a null TIPE is read as '0', so those
        ' rows are listed. On success the first returned value, KODE, becomes the warehouse code.
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", _
                     "MGUDANG", _
                     New String() {"Kode", "Daftar Gudang"}, _
                     True, _
                     New String() {"KODE"}, _
                     New Integer() {100, 230}, _
                     New Boolean() {True, True}, _
                      enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then

            txtGD.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' F1 always opens the warehouse prompt. Enter opens it only when the code is empty or not
    ''' found in MGUDANG, so a valid typed code is accepted without a dialog.
    ''' </summary>
    Private Sub txtGD_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", _
                         "MGUDANG", _
                         New String() {"Kode", "Daftar Gudang"}, _
                         True, _
                         New String() {"KODE"}, _
                         New Integer() {100, 230}, _
                         New Boolean() {True, True}, _
                          enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then

                txtGD.Text = sValues(0)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If txtGD.Text = "" Or Not bValidFieldValue("MGUDANG", "KODE='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(txtGD.Text) & "'") Then
                If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", _
                             "MGUDANG", _
                             New String() {"Kode", "Daftar Gudang"}, _
                             True, _
                             New String() {"KODE"}, _
                             New Integer() {100, 230}, _
                             New Boolean() {True, True}, _
                              enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then

                    txtGD.Text = sValues(0)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Looks up the warehouse name on every change; an unknown code gets the "" default, which
    ''' clears the name.
    ''' </summary>
    Private Sub txtGD_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGD.EditValueChanged
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSparePart_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSparePart.ButtonClick
        ' Lists items tracked as '2' or '3', with PERSEDIAAN summed across every warehouse. The
        ' LEFT JOIN shows an item with no stock rows as 0. The indexes into sValues follow this
        ' select list: 0 is NAMA, 6 is KODE and 7 is KLP.
        sSQL = "SELECT * FROM (SELECT A.NAMA,A.PN,A.TRACKING,SUM(IFNULL(B.STOCK,0)) AS PERSEDIAAN,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,A.SATUAN FROM MBARANG A LEFT JOIN MGUDANGDETIL B ON A.KLP=B.KLP AND A.KODE=B.KODE WHERE A.TRACKING IN ('2','3') GROUP BY A.NAMA,A.PN,A.TRACKING,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,B.KLP,A.SATUAN) TBA "
        ' KODE, KLP and SATUAN have width 0 and are hidden. Whether the last column is shown
        ' depends on bAdaToko.
        If ShowPromptBarang("Prompt Barang", sSQL, "MBARANG", _
            New String() {"Nama Barang", "P/N", " ", "Persediaan", "Std. Jual", "Min. Jual", "Kode", " ", " ", "Toko"}, _
            False, _
            New String() {"NAMA"}, _
            New Integer() {200, 100, 20, 100, 100, 100, 0, 0, 0, 60}, _
            New Boolean() {True, False, True, True, True, True, False, False, False, IIf(bAdaToko, True, False)}, _
            True) Then
            ' KODE and KLP are copied next to the name because the validation and the insert look
            ' up the item by these two fields, not by name.
            txtSparePart.Text = sValues(0)
            Me.txtKODE.Text = sValues(6)
            Me.txtKLP.Text = sValues(7)
        End If
    End Sub

    Private Sub txtSparePart_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSparePart.EditValueChanged
    End Sub

    ''' <summary>
    ''' Typing is blocked by the KeyPress handler below, so the spare part can only be filled
    ''' through this prompt. Enter opens it only while the field is empty; F1 opens it at any time.
    ''' </summary>
    Private Sub txtSparePart_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSparePart.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtSparePart.Text = "" Then
                sSQL = "SELECT * FROM (SELECT A.NAMA,A.PN,A.TRACKING,SUM(IFNULL(B.STOCK,0)) AS PERSEDIAAN,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,A.SATUAN FROM MBARANG A LEFT JOIN MGUDANGDETIL B ON A.KLP=B.KLP AND A.KODE=B.KODE WHERE A.TRACKING IN ('2','3') GROUP BY A.NAMA,A.PN,A.TRACKING,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,B.KLP,A.SATUAN) TBA "
                If ShowPromptBarang("Prompt Barang", sSQL, "MBARANG", _
                        New String() {"Nama Barang", "P/N", " ", "Persediaan", "Std. Jual", "Min. Jual", "Kode", " ", " ", "Toko"}, _
                        False, _
                        New String() {"NAMA"}, _
                        New Integer() {200, 100, 20, 100, 100, 100, 0, 0, 0, 60}, _
                        New Boolean() {True, False, True, True, True, True, False, False, False, IIf(bAdaToko, True, False)}, True) Then
                    txtSparePart.Text = sValues(0)
                    Me.txtKODE.Text = sValues(6)
                    Me.txtKLP.Text = sValues(7)
                End If
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT * FROM (SELECT A.NAMA,A.PN,A.TRACKING,SUM(IFNULL(B.STOCK,0)) AS PERSEDIAAN,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,A.SATUAN FROM MBARANG A LEFT JOIN MGUDANGDETIL B ON A.KLP=B.KLP AND A.KODE=B.KODE WHERE A.TRACKING IN ('2','3') GROUP BY A.NAMA,A.PN,A.TRACKING,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,B.KLP,A.SATUAN) TBA "
            If ShowPromptBarang("Prompt Barang", sSQL, "MBARANG", _
                New String() {"Nama Barang", "P/N", " ", "Persediaan", "Std. Jual", "Min. Jual", "Kode", " ", " ", "Toko"}, _
                False, _
                New String() {"NAMA"}, _
                New Integer() {200, 100, 20, 100, 100, 100, 0, 0, 0, 60}, _
                New Boolean() {True, False, True, True, True, True, False, False, False, IIf(bAdaToko, True, False)}, True) Then
                txtSparePart.Text = sValues(0)
                Me.txtKODE.Text = sValues(6)
                Me.txtKLP.Text = sValues(7)
            End If
        End If
    End Sub

    ''' <summary>
    ''' For example, qty 3 and price 25000 give a total of 75000. Both edit handlers call this, so
    ''' the total follows either field.
    ''' </summary>
    Private Sub HitungTotal()
        txtTotal.Value = txtQty.Value * txtHarga.Value
    End Sub

    Private Sub txtQty_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQty.EditValueChanged
        HitungTotal()
    End Sub

    Private Sub txtHarga_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHarga.EditValueChanged
        HitungTotal()
    End Sub


    Private Sub cmdKeluar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The form stays open after a save and is cleared for the next line, with focus back on the
    ''' spare part.
    ''' </summary>
    Private Sub cmdSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSimpan.Click
        If Not DataIsValid() Then Exit Sub
        SimpanData()
        ClearForm()
        txtSparePart.Focus()
    End Sub

    ''' <summary>
    ''' The checks run in this order: spare part, warehouse, non-zero qty, then stock. The first
    ''' failure shows a message, focuses that field and returns.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            If txtSparePart.Text = "" Then
                MsgBox("Spare part tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtSparePart.Focus()
                Exit Function
            End If
            If txtGD.Text = "" Then
                MsgBox("Gudang tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtGD.Focus()
                Exit Function
            End If
            If txtQty.Value = 0 Then
                MsgBox("Qty tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtQty.Focus()
                Exit Function
            End If
            ' Stock is checked only for items whose TRACKING is '2'. Items tracked as '3' skip
            ' both the stock check and the minimum-stock check.
            If GetFieldValue("MBARANG", "KLP='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.txtKLP.Text) & "' AND KODE='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.txtKODE.Text) & "'", "TRACKING", "").ToString = "2" Then
                Dim dStock As Double = ModuleProject.GetStock(Me.txtKLP.Text, Me.txtKODE.Text, Me.txtGD.Text)
                Dim dQty As Double = txtQty.Value
                ' Stock is checked for the chosen warehouse only. With stock 5 and qty 7, the
                ' result 5-7 = -2 rejects the line and focuses the warehouse.
                If dStock - dQty < 0 Then
                    MsgBox("Persedian tidak mencukupi." & vbCrLf & "Sisa persediaan " & dStock & " " & GetFieldValue("MBARANG", "KLP='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.txtKLP.Text) & "' AND KODE='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.txtKODE.Text) & "'", "SATUAN", "") & " untuk Gudang " & Me.txtGD.Text & ".", MsgBoxStyle.Information, "Message")
                    txtGD.Focus()
                    Exit Function
                End If
                ' The minimum-stock check only warns and does not block. With MIN_STOCK 2, stock 5
                ' and qty 3, the remaining 2 <= 2 shows the message, and the line is still valid.
                Dim dMin As Double = GetFieldValue("MBARANG", "KLP='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.txtKLP.Text) & "' AND KODE='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.txtKODE.Text) & "'", "MIN_STOCK", "")
                If dMin > 0 Then
                    If dStock - dQty <= dMin Then
                        MsgBox("Persedian Stok barang sudah melewati batas minumum stok, silahkan order barang kembali.", MsgBoxStyle.Information, "Message")
                    End If
                End If
            End If
            ' The result is True only when every check is reached. An early Exit Function, or an
            ' exception caught below, leaves it False, and nothing is saved.
            DataIsValid = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Function

    ''' <summary>
    ''' Inserts the line, refreshes the spare-part grid, and recalculates stock for the item in the
    ''' current store. It then adds up the spare-part totals into the parent return line. Any
    ''' exception shows its message and skips the steps after it.
    ''' </summary>
    Private Sub SimpanData()
        Try
            ' NAMA is stored as the spare part text plus a space and txtNamaSP2. TRACKING and
            ' SATUAN are read again from MBARANG, not from the form. INPOS comes from GetINPOS
            ' with the key KLP.KODE.
            sSQL = "INSERT INTO TGANTIRETUR2C(NO_FAKTUR,RECNUM_SN,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,HARGA,TOTAL,INPOS)" & vbCrLf
            sSQL = sSQL & "VALUES (" & _
                    "'" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(frmGantiRetur2.txtFaktur.Text) & "'" & "," & _
                    "'" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(sRecnumSP) & "'" & "," & _
                    "'" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(txtKLP.Text) & "'" & "," & _
                    "'" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(txtKODE.Text) & "'" & "," & _
                    "'" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(GetFieldValue("MBARANG", "KLP='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.txtKLP.Text) & "' AND KODE='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.txtKODE.Text) & "'", "TRACKING", "").ToString) & "'" & "," & _
                    "'" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(txtSparePart.Text & " " & txtNamaSP2.Text) & "'" & "," & _
                    "'" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(txtGD.Text) & "'" & "," & _
                    txtQty.Value & "," & _
                    "'" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(GetFieldValue("MBARANG", "KLP='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.txtKLP.Text) & "' AND KODE='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.txtKODE.Text) & "'", "SATUAN", "").ToString) & "'" & "," & _
                    txtHarga.Value & "," & _
                    txtTotal.Value & "," & _
                    "'" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(ModuleProject.GetINPOS(txtKLP.Text & "." & txtKODE.Text).ToString) & "'" & _
                    ")" & vbCrLf
            ExecuteSQL(sSQL)
            frmGantiRetur2InputSP.RefreshGrid()
            ' Stock is recalculated after the insert so that sp_HitungStock sees the new line.
            ExecuteSQL("CALL sp_HitungStock('" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(sToko) & "','" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.txtKLP.Text) & "','" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(txtKODE.Text) & "')")
            ' SUM with no GROUP BY always returns one row, and IFNULL turns "no lines" into 0, so
            ' the update below still runs when nothing matches.
            sSQL = "SELECT IFNULL(SUM(TOTAL),0) AS HARGA FROM TGANTIRETUR2C WHERE NO_FAKTUR='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(frmGantiRetur2.txtFaktur.Text) & "' AND RECNUM_SN='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(frmGantiRetur2InputSP.txtRecnum.Text) & "'"
            Dim ds As New DataSet
            ds = GetDataSet("HARGA", sSQL)
            If ds.Tables("HARGA").Rows.Count > 0 Then
                ' SELISIH is computed from columns already on the parent row. TOTAL_SP is the sum
                ' just read.
                sSQL = "UPDATE TGANTIRETUR2B " & _
                        "SET SELISIH=HARGA-HARGA_RETUR," & _
                        "TOTAL_SP=" & CDbl(ds.Tables("HARGA").Rows(0).Item("HARGA")) & " " & _
                        "WHERE NO_FAKTUR='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(frmGantiRetur2.txtFaktur.Text) & "' AND RECNUM='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(frmGantiRetur2InputSP.txtRecnum.Text) & "'"
                ExecuteSQL(sSQL)
                ' This must run after the update above, because it reads the SELISIH that was just
                ' written. For example, HARGA 100000, HARGA_RETUR 80000 and spare parts totalling
                ' 30000 give SELISIH 20000 and TOTAL 50000.
                sSQL = "UPDATE TGANTIRETUR2B SET TOTAL=SELISIH+TOTAL_SP WHERE NO_FAKTUR='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(frmGantiRetur2.txtFaktur.Text) & "' AND RECNUM='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(frmGantiRetur2InputSP.txtRecnum.Text) & "'"
                ExecuteSQL(sSQL)

                frmGantiRetur2.RefreshGrid(frmGantiRetur2.txtFaktur.Text, "")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Discards every typed character, so the text can only change through the prompt and cannot
    ''' drift away from txtKODE and txtKLP.
    ''' </summary>
    Private Sub txtSparePart_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSparePart.KeyPress
        e.Handled = True
    End Sub
End Class
