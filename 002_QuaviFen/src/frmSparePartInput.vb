' Adds or edits one spare-part line of a service return, stored as a TPENGEMBALIANSERVICEC row
' linked to the invoice number in frmPengembalianService.txtFaktur and the parent record
' frmSparePart.sRecnum. On load, RefreshData uses sRecnum2 to pick the mode. If a row is found,
' the fields are filled, the item and warehouse are locked and bEdit is set; otherwise the form
' starts blank for a new entry. Quantity and price changes keep the total in step. Saving
' validates stock, writes the row, recalculates cost and stock, then writes the sum of the line
' totals back to the parent TPENGEMBALIANSERVICEB row and refreshes both calling forms.
Imports DevExpress.XtraEditors.Controls
Imports System.Math
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient
Public Class frmSparePartInput
    ''' <summary>
    ''' True only after RefreshData has loaded an existing row; SimpanData uses it to choose UPDATE
    ''' over INSERT, and Activated uses it to choose which field gets focus.
    ''' </summary>
    Dim bEdit As Boolean = False
    ''' <summary>
    ''' RECNUM of the row to edit; Load reads it once through RefreshData, so it must be set before
    ''' the form loads, and an empty value means a new entry.
    ''' </summary>
    Public sRecnum2 As String = ""
    ''' <summary>
    ''' Resets the typed fields so another line can be entered after a save; txtKLP and txtKODE are
    ''' not reset here and only change when another item is picked from the prompt.
    ''' </summary>
    Private Sub ClearForm()
        txtSparePart.Text = ""
        txtTeks.Text = ""
        txtGD.Text = ""
        ' Setting quantity and price to 0 fires their EditValueChanged handlers, so HitungTotal
        ' already yields 0 before txtTotal is set.
        txtQty.Value = 0
        txtHarga.Value = 0
        txtTotal.Value = 0
    End Sub

    ''' <summary>
    ''' Passing True makes item, note and warehouse editable and shows their lookup buttons (new
    ''' entry); passing False makes them read-only and hides the buttons (edit mode), leaving only
    ''' quantity and price open.
    ''' </summary>
    Private Sub ControlLocked(ByVal blocked As Boolean)
        txtSparePart.Properties.ReadOnly = Not blocked
        txtSparePart.Properties.Buttons(0).Visible = blocked
        txtTeks.Properties.ReadOnly = Not blocked
        txtGD.Properties.ReadOnly = Not blocked
        txtGD.Properties.Buttons(0).Visible = blocked
        ' Quantity and price stay editable in both modes; RefreshData may lock quantity again
        ' afterwards depending on FLAG.
        txtQty.Properties.ReadOnly = False
        txtHarga.Properties.ReadOnly = False
    End Sub
    Private Sub RefreshData()
        Try
            sSQL = "SELECT * FROM TPENGEMBALIANSERVICEC "
            If sRecnum2 = "" Then
                ' WHERE 1=0 returns an empty table that still has the columns, so an empty
                ' sRecnum2 falls into the new-entry branch below.
                sSQL = sSQL + "WHERE 1=0"
            Else
                sSQL = sSQL + "WHERE(RECNUM = '" & MySqlHelper.EscapeString(sRecnum2) & "')"
            End If
            Dim objds As DataSet
            objds = New DataSet
            objds = GetDataSet("TPENGEMBALIANSERVICEC", sSQL)
            ' Only the first matching row is read, with RECNUM used as the key.
            If objds.Tables("TPENGEMBALIANSERVICEC").Rows.Count > 0 Then

                txtSparePart.Text = objds.Tables("TPENGEMBALIANSERVICEC").Rows(0).Item("NAMA").ToString
                txtKLP.Text = objds.Tables("TPENGEMBALIANSERVICEC").Rows(0).Item("KLP").ToString
                txtKODE.Text = objds.Tables("TPENGEMBALIANSERVICEC").Rows(0).Item("KODE").ToString
                txtTeks.Text = objds.Tables("TPENGEMBALIANSERVICEC").Rows(0).Item("TEKS").ToString
                txtGD.Text = objds.Tables("TPENGEMBALIANSERVICEC").Rows(0).Item("GD").ToString
                ' CDbl throws on a NULL QTY or HARGA; the Catch then shows the message and leaves
                ' the fields filled so far.
                txtQty.Value = CDbl(objds.Tables("TPENGEMBALIANSERVICEC").Rows(0).Item("QTY"))
                txtHarga.Value = CDbl(objds.Tables("TPENGEMBALIANSERVICEC").Rows(0).Item("HARGA"))
                ControlLocked(False)
                ' Inserts from this form write FLAG 'N', so quantity stays editable for them; a
                ' 'Y' row keeps its quantity fixed.
                If objds.Tables("TPENGEMBALIANSERVICEC").Rows(0).Item("FLAG").ToString = "Y" Then
                    txtQty.Properties.ReadOnly = True
                End If
                bEdit = True
            Else
                ' No row found: blank form, unlocked lookups, insert mode.
                ClearForm()
                ControlLocked(True)
                bEdit = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Activated fires each time the form regains focus, so focus returns to quantity when editing
    ''' and to the item name when adding.
    ''' </summary>
    Private Sub frmSparePartInput_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        If bEdit Then
            txtQty.Focus()
        Else
            txtSparePart.Focus()
        End If
    End Sub

    Private Sub frmSparePartInput_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Enter is turned into Tab so the user can move through the fields with Enter; Escape
        ' closes without saving.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
            Exit Sub
        End If
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmSparePartInput_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Both buttons take their icons from frmUtama's toolbar image list before RefreshData
        ' decides the mode.
        cmdSimpan.ImageList = frmUtama.ToolbarImageList2
        cmdSimpan.ImageIndex = 6
        cmdKeluar.ImageList = frmUtama.ToolbarImageList2
        cmdKeluar.ImageIndex = 7
        RefreshData()
    End Sub

    Private Sub txtGD_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtGD.ButtonClick
        ' Lists warehouses whose TIPE is not '1', with a NULL TIPE counted as '0' and so listed;
        ' the chosen code comes back as the first entry of sValues.
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtGD.Text = sValues(0)
        End If
    End Sub

    Private Sub txtGD_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtGD.Text = sValues(0)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' On Enter the prompt reopens when the code is empty or not found in MGUDANG; this
            ' check uses no TIPE filter, unlike the prompt list.
            If txtGD.Text = "" Or Not bValidFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(txtGD.Text) & "'") Then
                If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtGD.Text = sValues(0)
                End If
            End If
        End If
    End Sub

    Private Sub txtGD_EditValueChanged(sender As Object, e As EventArgs) Handles txtGD.EditValueChanged
        ' Runs on every change of the warehouse code; an unknown code shows an empty name.
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSparePart_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtSparePart.ButtonClick
        ' Lists items with TRACKING 2 or 3, with stock summed over all warehouses; the LEFT JOIN
        ' with IFNULL shows 0 for items without stock rows. Indexes 6 and 7 of sValues match KODE
        ' and KLP in the inner SELECT list, and index 0 matches NAMA.
        sSQL = "SELECT * FROM (SELECT A.NAMA,A.PN,A.TRACKING,SUM(IFNULL(B.STOCK,0)) AS PERSEDIAAN,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,A.SATUAN FROM MBARANG A LEFT JOIN" & _
            " MGUDANGDETIL B ON A.KLP=B.KLP AND A.KODE=B.KODE WHERE A.TRACKING IN ('2','3') GROUP BY A.NAMA,A.PN,A.TRACKING,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,B.KLP,A.SATUAN) TBA "
        ' The last width/visibility entry, for the store column, is shown only when bAdaToko is
        ' set.
        If ShowPromptBarang("Prompt Barang", sSQL, "MBARANG", New String() {"Nama Barang", "P/N", " ", "Persediaan", "Std. Jual", "Min. Jual", "Kode", " ", " ", "Toko"}, False, New String() {"NAMA"}, New Integer() {200, 100, 20, 100, 100, 100, 0, 0, 0, 60}, New Boolean() {True, False, True, True, True, True, False, False, False, IIf(bAdaToko, True, False)}, True) Then
            txtSparePart.Text = sValues(0)
            txtKODE.Text = sValues(6)
            txtKLP.Text = sValues(7)
        End If
    End Sub

    Private Sub txtSparePart_EditValueChanged(sender As Object, e As EventArgs) Handles txtSparePart.EditValueChanged

    End Sub

    ''' <summary>
    ''' Enter opens the item prompt only while the name is empty, whereas F1 always opens it; typed
    ''' characters are discarded by KeyPress, so the name comes only from the prompt or from
    ''' RefreshData.
    ''' </summary>
    Private Sub txtSparePart_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSparePart.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtSparePart.Text = "" Then
                sSQL = "SELECT * FROM (SELECT A.NAMA,A.PN,A.TRACKING,SUM(IFNULL(B.STOCK,0)) AS PERSEDIAAN,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,A.SATUAN FROM MBARANG A LEFT JOIN" & _
            " MGUDANGDETIL B ON A.KLP=B.KLP AND A.KODE=B.KODE WHERE A.TRACKING IN ('2','3') GROUP BY A.NAMA,A.PN,A.TRACKING,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,B.KLP,A.SATUAN) TBA "
                If ShowPromptBarang("Prompt Barang", sSQL, "MBARANG", New String() {"Nama Barang", "P/N", " ", "Persediaan", "Std. Jual", "Min. Jual", "Kode", " ", " ", "Toko"}, False, New String() {"NAMA"}, New Integer() {200, 100, 20, 100, 100, 100, 0, 0, 0, 60}, New Boolean() {True, False, True, True, True, True, False, False, False, IIf(bAdaToko, True, False)}, True) Then
                    txtSparePart.Text = sValues(0)
                    txtKODE.Text = sValues(6)
                    txtKLP.Text = sValues(7)
                End If
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT * FROM (SELECT A.NAMA,A.PN,A.TRACKING,SUM(IFNULL(B.STOCK,0)) AS PERSEDIAAN,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,A.SATUAN FROM MBARANG A LEFT JOIN" & _
            " MGUDANGDETIL B ON A.KLP=B.KLP AND A.KODE=B.KODE WHERE A.TRACKING IN ('2','3') GROUP BY A.NAMA,A.PN,A.TRACKING,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,B.KLP,A.SATUAN) TBA "
            If ShowPromptBarang("Prompt Barang", sSQL, "MBARANG", New String() {"Nama Barang", "P/N", " ", "Persediaan", "Std. Jual", "Min. Jual", "Kode", " ", " ", "Toko"}, False, New String() {"NAMA"}, New Integer() {200, 100, 20, 100, 100, 100, 0, 0, 0, 60}, New Boolean() {True, False, True, True, True, True, False, False, False, IIf(bAdaToko, True, False)}, True) Then
                txtSparePart.Text = sValues(0)
                txtKODE.Text = sValues(6)
                txtKLP.Text = sValues(7)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Total is quantity times price, e.g. 3 × 25000 = 75000; it is recalculated whenever either
    ''' value changes.
    ''' </summary>
    Private Sub HitungTotal()
        txtTotal.Value = CDec(txtQty.Value * txtHarga.Value)
    End Sub

    Private Sub txtQty_EditValueChanged(sender As Object, e As EventArgs) Handles txtQty.EditValueChanged
        HitungTotal()
    End Sub

    Private Sub txtHarga_EditValueChanged(sender As Object, e As EventArgs) Handles txtHarga.EditValueChanged
        HitungTotal()
    End Sub

    Private Sub cmdKeluar_Click(sender As Object, e As EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' SimpanData catches its own errors, so the form is cleared and refocused after this call
    ''' whether or not the write succeeded; in edit mode SimpanData has already closed the form.
    ''' </summary>
    Private Sub cmdSimpan_Click(sender As Object, e As EventArgs) Handles cmdSimpan.Click
        If DataIsValid() = False Then Exit Sub
        SimpanData()
        ClearForm()
        txtSparePart.Focus()
    End Sub

    ''' <summary>
    ''' The function result starts as False, so each early Exit Function and any caught exception
    ''' returns False; only reaching the end returns True.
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

            ' Only a zero quantity is refused here; the sign is not checked.
            If txtQty.Value = 0 Then
                MsgBox("Qty tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtQty.Focus()
                Exit Function
            End If
            ' The stock check applies only to items with TRACKING "2"; TRACKING "3" items skip it.
            Dim sTrack As String = GetFieldValue("MBARANG", "KLP='" & MySqlHelper.EscapeString(txtKLP.Text) & "' AND KODE='" & MySqlHelper.EscapeString(txtKODE.Text) & "'", "TRACKING", "").ToString
            If sTrack = "2" Then
                Dim dStock As Double = GetStock(txtKLP.Text, txtKODE.Text, txtGD.Text)
                Dim dSisa As Double
                Dim dQty As Double = CDbl(txtQty.Value)
                ' E.g. stock 10 and quantity 12 give -2, so the save is refused and the message
                ' shows 10 and the unit; stock 10, quantity 8 and MIN_STOCK 5 give 2, which is at
                ' or below 5, so only a reorder warning appears and the save goes on.
                dSisa = dStock - dQty
                If dSisa < 0 Then
                    MsgBox("Persedian tidak mencukupi." + vbCrLf + "Sisa persediaan " & dStock & " " & GetFieldValue("MBARANG", "KLP='" & MySqlHelper.EscapeString(txtKLP.Text) & "' AND KODE='" & MySqlHelper.EscapeString(txtKODE.Text) & "'", "SATUAN", "") & " untuk Gudang " & txtGD.Text & ".", MsgBoxStyle.Information, "Message")
                    txtGD.Focus()
                    Exit Function
                Else
                    Dim dQtyMinStok As Double
                    ' The lookup result is converted to Double; if the empty default comes back,
                    ' the conversion throws and the Catch returns False.
                    dQtyMinStok = GetFieldValue("MBARANG", "KLP='" & MySqlHelper.EscapeString(txtKLP.Text) & "' AND KODE='" & MySqlHelper.EscapeString(txtKODE.Text) & "'", "MIN_STOCK", "")
                    If dQtyMinStok > 0 Then
                        If (dSisa <= dQtyMinStok) Then
                            MsgBox("Persedian Stok barang sudah melewati batas minumum stok, silahkan order barang kembali.", MsgBoxStyle.Information, "Message")
                        End If
                    End If
                End If
            End If

            DataIsValid = True
        Catch ex As Exception
            Exit Function
        End Try
        Exit Function
    End Function

    Private Sub SimpanData()
        Try
            If bEdit = False Then
                ' The cost value (HPP) is computed from the quantity and the item before the row
                ' is written.
                Dim dHPP As Double = ProsesHPP_T2(txtQty.Value, txtKLP.Text, txtKODE.Text)
                ' The row is tied to the invoice and parent record, copies TRACKING and SATUAN
                ' from MBARANG and starts with FLAG 'N'; numbers use the invariant culture so that
                ' the decimal separator is always '.' in the SQL text.
                sSQL = "INSERT INTO TPENGEMBALIANSERVICEC(NO_FAKTUR,RECNUM_SN,KLP,KODE,TRACKING,NAMA,TEKS,GD,QTY,SATUAN,HARGA,TOTAL,FLAG,INPOS,HPP)" & vbCrLf
                sSQL += "VALUES ('" & MySqlHelper.EscapeString(frmPengembalianService.txtFaktur.Text) & "','" & MySqlHelper.EscapeString(frmSparePart.sRecnum) & "','" & MySqlHelper.EscapeString(txtKLP.Text) & "','" & MySqlHelper.EscapeString(txtKODE.Text) & "','" & MySqlHelper.EscapeString(GetFieldValue("MBARANG", "KLP='" & MySqlHelper.EscapeString(txtKLP.Text) & "' AND KODE='" & MySqlHelper.EscapeString(txtKODE.Text) & "'", "TRACKING", "").ToString) & "','" & MySqlHelper.EscapeString(txtSparePart.Text) & "','" & MySqlHelper.EscapeString(txtTeks.Text) & "','" & MySqlHelper.EscapeString(txtGD.Text) & "'," & txtQty.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'" & MySqlHelper.EscapeString(GetFieldValue("MBARANG", "KLP='" & MySqlHelper.EscapeString(txtKLP.Text) & "' AND KODE='" & MySqlHelper.EscapeString(txtKODE.Text) & "'", "SATUAN", "").ToString) & "'," & txtHarga.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & txtTotal.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'N','" & MySqlHelper.EscapeString(GetINPOS(txtKLP.Text + "." + txtKODE.Text).ToString) & "'," & dHPP.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")" & vbCrLf
                ExecuteSQL(sSQL)
                frmSparePart.RefreshGrid()
                ' Stock is recalculated for store sToko and this item after the row is written.
                ExecuteSQL("CALL sp_HitungStock('" & MySqlHelper.EscapeString(sToko) & "','" & MySqlHelper.EscapeString(txtKLP.Text) & "','" & MySqlHelper.EscapeString(txtKODE.Text) & "')")
                ' The parent's HARGA becomes the sum of TOTAL over all lines of the same invoice
                ' and parent record; an aggregate returns one row, and IFNULL gives 0 when there
                ' are no lines.
                sSQL = "SELECT IFNULL(SUM(TOTAL),0) AS HARGA FROM TPENGEMBALIANSERVICEC WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(frmPengembalianService.txtFaktur.Text) & "' AND RECNUM_SN='" & MySqlHelper.EscapeString(frmSparePart.sRecnum) & "'"
                Dim objds As DataSet
                objds = New DataSet
                objds = GetDataSet("HARGA", sSQL)
                If objds.Tables("HARGA").Rows.Count > 0 Then
                    sSQL = "UPDATE TPENGEMBALIANSERVICEB SET HARGA=" & CDbl(objds.Tables("HARGA").Rows(0).Item("HARGA")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(frmPengembalianService.txtFaktur.Text) & "' AND RECNUM='" & MySqlHelper.EscapeString(frmSparePart.sRecnum) & "'"
                    ExecuteSQL(sSQL)
                    frmPengembalianService.RefreshGrid(frmPengembalianService.txtFaktur.Text)
                End If
            Else
                ' The stored quantity is read first, so that ProsesHPP_T2Edit gets the old
                ' quantity before ProsesHPP_T2 computes the cost from the new one.
                Dim dQtyOld As Double = GetFieldValue("TPENGEMBALIANSERVICEC", "RECNUM='" & MySqlHelper.EscapeString(sRecnum2) & "'", "QTY", "")
                Call ProsesHPP_T2Edit(dQtyOld, txtKLP.Text, txtKODE.Text)
                Dim dHPP As Double = ProsesHPP_T2(txtQty.Value, txtKLP.Text, txtKODE.Text)
                ' Only quantity, price, total and HPP are updated; item, warehouse and note stay
                ' as stored, matching the controls that edit mode locks.
                sSQL = "UPDATE TPENGEMBALIANSERVICEC SET QTY=" & txtQty.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",HARGA=" & txtHarga.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",TOTAL=" & txtTotal.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",HPP=" & dHPP.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE RECNUM='" & MySqlHelper.EscapeString(sRecnum2) & "'"
                ExecuteSQL(sSQL)
                frmSparePart.RefreshGrid()
                ExecuteSQL("CALL sp_HitungStock('" & MySqlHelper.EscapeString(sToko) & "','" & MySqlHelper.EscapeString(txtKLP.Text) & "','" & MySqlHelper.EscapeString(txtKODE.Text) & "')")
                sSQL = "SELECT IFNULL(SUM(TOTAL),0) AS HARGA FROM TPENGEMBALIANSERVICEC WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(frmPengembalianService.txtFaktur.Text) & "' AND RECNUM_SN='" & MySqlHelper.EscapeString(frmSparePart.sRecnum) & "'"
                Dim objds As DataSet
                objds = New DataSet
                objds = GetDataSet("HARGA", sSQL)
                If objds.Tables("HARGA").Rows.Count > 0 Then
                    sSQL = "UPDATE TPENGEMBALIANSERVICEB SET HARGA=" & CDbl(objds.Tables("HARGA").Rows(0).Item("HARGA")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(frmPengembalianService.txtFaktur.Text) & "' AND RECNUM='" & MySqlHelper.EscapeString(frmSparePart.sRecnum) & "'"
                    ExecuteSQL(sSQL)
                    frmPengembalianService.RefreshGrid(frmPengembalianService.txtFaktur.Text)
                End If
                ' Edit mode closes after saving one row, while insert mode stays open for the next
                ' line.
                Me.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub txtSparePart_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSparePart.KeyPress
        ' Marking every key press as handled discards typed characters, so the item name cannot be
        ' typed freely.
        e.Handled = True
    End Sub
End Class
