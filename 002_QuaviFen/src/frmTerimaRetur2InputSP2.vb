' Provides an entry form for one line item of table TTERIMARETUR2C, either loading the row whose
' RECNUM equals sRecnumSP2 or starting blank when sRecnumSP2 is empty. The caller must set
' sRecnumSP2 before the form loads, because Load calls RefreshData, which reads it and sets bEdit.
' Item and warehouse codes come only from lookup prompts that fill the shared sValues array, and
' the total is recalculated whenever quantity or price changes. Saving validates the entry,
' inserts the row, recalculates stock, then re-sums the line totals into the parent TTERIMARETUR2B
' record and refreshes the grids on frmTerimaRetur2InputSP and frmTerimaRetur2.
Imports DevExpress.XtraEditors.Controls
Imports BELREVEX
Public Class frmTerimaRetur2InputSP2
    ''' <summary>
    ''' RECNUM of the row to edit; an empty string puts the form in new-entry mode, and the value is
    ''' also written as RECNUM_SN on insert.
    ''' </summary>
    Public sRecnumSP2 As String = ""
    ''' <summary>
    ''' True once RefreshData has loaded an existing row; Activated uses it to pick which control
    ''' gets focus.
    ''' </summary>
    Dim bEdit As Boolean = False
    ''' <summary>
    ''' Doubles backslashes and single quotes so a value can sit inside a single-quoted SQL literal;
    ''' for example a'b\c becomes a''b\\c, and Nothing becomes an empty string.
    ''' </summary>
    Private Function SqlValue(ByVal oValue As Object) As String
        Return Convert.ToString(oValue).Replace("\", "\\").Replace("'", "''")
    End Function
    ''' <summary>
    ''' Leaves txtKLP and txtKODE unchanged. Setting quantity and price to 0 also fires their change
    ''' handlers, which recompute the total as 0.
    ''' </summary>
    Private Sub ClearForm()
        txtSparePart.Text = ""
        txtGD.Text = ""
        txtQty.Value = 0
        txtHarga.Value = 0
        txtTotal.Value = 0
    End Sub
    ''' <summary>
    ''' The parameter works in reverse: True makes item and warehouse editable with their lookup
    ''' buttons shown, and False locks both and hides the buttons. Quantity and price stay editable
    ''' either way.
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
    ''' With an empty sRecnumSP2, WHERE 1=0 returns an empty table, so the Else branch clears the
    ''' form for a new entry. A loaded row locks item and warehouse, so only quantity and price can
    ''' change. On an error bEdit keeps its previous value.
    ''' </summary>
    Private Sub RefreshData()
        Try
            sSQL = "SELECT * FROM TTERIMARETUR2C "
            If sRecnumSP2 = "" Then
                sSQL += "WHERE 1=0"
            Else
                sSQL += "WHERE(RECNUM = '" & SqlValue(sRecnumSP2) & "')"
            End If
            Dim objDs As New DataSet
            objDs = GetDataSet("TTERIMARETUR2C", sSQL)
            If objDs.Tables("TTERIMARETUR2C").Rows.Count > 0 Then
                txtSparePart.Text = objDs.Tables("TTERIMARETUR2C").Rows(0)("NAMA").ToString
                txtKLP.Text = objDs.Tables("TTERIMARETUR2C").Rows(0)("KLP").ToString
                txtKODE.Text = objDs.Tables("TTERIMARETUR2C").Rows(0)("KODE").ToString
                txtGD.Text = objDs.Tables("TTERIMARETUR2C").Rows(0)("GD").ToString
                ' Setting quantity and price fires their EditValueChanged handlers, so the total
                ' is recomputed without being read from the row.
                txtQty.Value = CDbl(objDs.Tables("TTERIMARETUR2C").Rows(0)("QTY"))
                txtHarga.Value = CDbl(objDs.Tables("TTERIMARETUR2C").Rows(0)("HARGA"))
                ControlLocked(False)
                bEdit = True
            Else
                ClearForm()
                ControlLocked(True)
                bEdit = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' In edit mode item and warehouse are read-only, so focus starts on quantity.
    ''' </summary>
    Private Sub frmTerimaRetur2InputSP2_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If bEdit Then
            txtQty.Focus()
        Else
            txtSparePart.Focus()
        End If
    End Sub
    Private Sub frmTerimaRetur2InputSP2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Enter acts like Tab, moving to the next control.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    Private Sub frmTerimaRetur2InputSP2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmdSimpan.ImageList = frmUtama.ToolbarImageList2
        cmdSimpan.ImageIndex = 6
        cmdKeluar.ImageList = frmUtama.ToolbarImageList2
        cmdKeluar.ImageIndex = 7
        ' Runs after the button images are set, so the data and locked state are in place before
        ' the first Activated.
        RefreshData()
    End Sub
    Private Sub txtGD_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        ' Lists warehouses whose TIPE is not '1'; a NULL TIPE is treated as '0' and included.
        Dim sSQLGUDANG As String = "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'"
        If ShowPrompt("Prompt Gudang", sSQLGUDANG, "MGUDANG", New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, _
                      New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            ' sValues(0) holds the first selected column, KODE.
            txtGD.Text = sValues(0)
        End If
    End Sub
    Private Sub txtGD_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.F1 Then
            Dim sSQLGUDANG As String = "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'"
            If ShowPrompt("Prompt Gudang", sSQLGUDANG, "MGUDANG", New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, _
                          New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtGD.Text = sValues(0)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' The check only tests that KODE exists in MGUDANG, without the TIPE filter the prompt
            ' applies. The prompt opens only for an empty or unknown code.
            If txtGD.Text = "" Or bValidFieldValue("MGUDANG", "KODE='" & SqlValue(txtGD.Text) & "'") = False Then
                Dim sSQLGUDANG As String = "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'"
                If ShowPrompt("Prompt Gudang", sSQLGUDANG, "MGUDANG", New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, _
                              New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                    txtGD.Text = sValues(0)
                End If
            End If
        End If
    End Sub
    Private Sub txtGD_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGD.EditValueChanged
        ' Shows the warehouse name, or an empty string when the code is not found, including after
        ' ClearForm empties the code.
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & SqlValue(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub
    Private Sub txtSparePart_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSparePart.ButtonClick
        ' Lists items with TRACKING '2' or '3'. The LEFT JOIN plus IFNULL gives 0 stock to items
        ' without MGUDANGDETIL rows, and stock is summed over all warehouses.
        sSQL = "SELECT * FROM (SELECT A.NAMA,A.PN,A.TRACKING,SUM(IFNULL(B.STOCK,0)) AS PERSEDIAAN,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,A.SATUAN " & _
               "FROM MBARANG A LEFT JOIN MGUDANGDETIL B ON A.KLP=B.KLP AND A.KODE=B.KODE WHERE A.TRACKING IN ('2','3') " & _
               "GROUP BY A.NAMA,A.PN,A.TRACKING,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,B.KLP,A.SATUAN) TBA "
        Dim Kolom() As String = {"Nama Barang", "P/N", " ", "Persediaan", "Std. Jual", "Min. Jual", "Kode", " ", " ", "Toko"}
        ' The Toko column is shown only when bAdaToko is set.
        Dim Visible() As Boolean = {True, False, True, True, True, True, False, False, False, IIf(bAdaToko, True, False)}
        Dim Width() As Integer = {200, 100, 20, 100, 100, 100, 0, 0, 0, 60}
        If ShowPromptBarang("Prompt Barang", sSQL, "MBARANG", Kolom, False, New String() {"NAMA"}, Width, Visible, True) = True Then
            ' Indexes follow the select list of the query: 0 is NAMA, 6 is KODE and 7 is KLP.
            txtSparePart.Text = sValues(0)
            txtKODE.Text = sValues(6)
            txtKLP.Text = sValues(7)
        End If
    End Sub
    Private Sub txtSparePart_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSparePart.EditValueChanged

    End Sub
    Private Sub txtSparePart_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSparePart.KeyDown
        ' Enter opens the prompt only while no item has been picked; otherwise it falls through to
        ' the form's Enter-as-Tab handling.
        If e.KeyCode = Keys.Enter Then
            If txtSparePart.Text = "" Then
                sSQL = "SELECT * FROM (SELECT A.NAMA,A.PN,A.TRACKING,SUM(IFNULL(B.STOCK,0)) AS PERSEDIAAN,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,A.SATUAN " & _
                      "FROM MBARANG A LEFT JOIN MGUDANGDETIL B ON A.KLP=B.KLP AND A.KODE=B.KODE WHERE A.TRACKING IN ('2','3') " & _
                      "GROUP BY A.NAMA,A.PN,A.TRACKING,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,B.KLP,A.SATUAN) TBA "
                Dim Kolom() As String = {"Nama Barang", "P/N", " ", "Persediaan", "Std. Jual", "Min. Jual", "Kode", " ", " ", "Toko"}
                Dim Visible() As Boolean = {True, False, True, True, True, True, False, False, False, IIf(bAdaToko, True, False)}
                Dim Width() As Integer = {200, 100, 20, 100, 100, 100, 0, 0, 0, 60}
                If ShowPromptBarang("Prompt Barang", sSQL, "MBARANG", Kolom, False, New String() {"NAMA"}, Width, Visible, True) = True Then
                    txtSparePart.Text = sValues(0)
                    txtKODE.Text = sValues(6)
                    txtKLP.Text = sValues(7)
                End If
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT * FROM (SELECT A.NAMA,A.PN,A.TRACKING,SUM(IFNULL(B.STOCK,0)) AS PERSEDIAAN,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,A.SATUAN " & _
                      "FROM MBARANG A LEFT JOIN MGUDANGDETIL B ON A.KLP=B.KLP AND A.KODE=B.KODE WHERE A.TRACKING IN ('2','3') " & _
                      "GROUP BY A.NAMA,A.PN,A.TRACKING,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,B.KLP,A.SATUAN) TBA "
            Dim Kolom() As String = {"Nama Barang", "P/N", " ", "Persediaan", "Std. Jual", "Min. Jual", "Kode", " ", " ", "Toko"}
            Dim Visible() As Boolean = {True, False, True, True, True, True, False, False, False, IIf(bAdaToko, True, False)}
            Dim Width() As Integer = {200, 100, 20, 100, 100, 100, 0, 0, 0, 60}
            If ShowPromptBarang("Prompt Barang", sSQL, "MBARANG", Kolom, False, New String() {"NAMA"}, Width, Visible, True) = True Then
                txtSparePart.Text = sValues(0)
                txtKODE.Text = sValues(6)
                txtKLP.Text = sValues(7)
            End If
        End If
    End Sub
    Private Sub HitungTotal()
        ' For example, a quantity of 3 and a price of 12500 give 37500.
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
    Private Sub cmdSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSimpan.Click
        ' DataIsValid shows its own message and sets focus, so the click just stops here.
        If Not DataIsValid() Then Exit Sub
        SimpanData()
        ' Runs even when SimpanData failed, because SimpanData reports its errors itself and does
        ' not signal failure.
        ClearForm()
        txtSparePart.Focus()
    End Sub
    ''' <summary>
    ''' Each failed check shows a message, focuses the control and leaves through Exit Function,
    ''' which returns the default False.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            If txtSparePart.Text = "" Then
                MsgBox("Spare part tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtSparePart.Focus() : Exit Function
            End If
            If txtGD.Text = "" Then
                MsgBox("Gudang tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtGD.Focus() : Exit Function
            End If
            If txtQty.Value = 0 Then
                MsgBox("Qty tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtQty.Focus() : Exit Function
            End If
            ' The stock check applies only to items with TRACKING "2"; TRACKING "3" items skip it.
            If GetFieldValue("MBARANG", "KLP='" & SqlValue(txtKLP.Text) & "' AND KODE='" & SqlValue(txtKODE.Text) & "'", "TRACKING", "").ToString = "2" Then
                Dim dPersediaan As Double = ModuleProject.GetStock(txtKLP.Text, txtKODE.Text, txtGD.Text)
                Dim dQty As Double = txtQty.Value
                ' For example, stock 10 and quantity 12 give -2, so the entry is rejected.
                If dPersediaan - dQty < 0 Then
                    MsgBox("Persedian tidak mencukupi." & vbNewLine & _
                           "Sisa persediaan " & dPersediaan & " " & _
                           GetFieldValue("MBARANG", "KLP='" & SqlValue(txtKLP.Text) & "' AND KODE='" & SqlValue(txtKODE.Text) & "'", "SATUAN", "") & _
                           " untuk Gudang " & txtGD.Text & ".", MsgBoxStyle.Information, "Message")
                    txtGD.Focus()
                    Exit Function
                Else
                    Dim dMinStock As Double = GetFieldValue("MBARANG", "KLP='" & SqlValue(txtKLP.Text) & "' AND KODE='" & SqlValue(txtKODE.Text) & "'", "MIN_STOCK", "")
                    ' For example, stock 10, quantity 7 and MIN_STOCK 5 leave 3, which is at most
                    ' 5. This only shows a warning, and validation still returns True.
                    If dMinStock > 0 Then
                        If dPersediaan - dQty <= dMinStock Then
                            MsgBox("Persedian Stok barang sudah melewati batas minumum stok, silahkan order barang kembali.", MsgBoxStyle.Information, "Message")
                        End If
                    End If
                End If
            End If

            ' Any exception above lands in the Catch, which shows its message and returns False.
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Function
    ''' <summary>
    ''' Inserts the line, recalculates stock for the item, then re-totals the parent record. An
    ''' exception skips every later step and is only shown in a message box.
    ''' </summary>
    Private Sub SimpanData()
        Try

            sSQL = "INSERT INTO TTERIMARETUR2C(NO_FAKTUR,RECNUM_SN,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,HARGA,TOTAL,INPOS)" & vbNewLine
            ' TRACKING and SATUAN are read from MBARANG at save time. Numbers use
            ' InvariantCulture, so the decimal separator is a period whatever the user's locale.
            ' INPOS is looked up using the key KLP.KODE.
            sSQL += "VALUES ('" & SqlValue(frmTerimaRetur2.txtFaktur.Text) & "','" & SqlValue(sRecnumSP2) & "','" & SqlValue(txtKLP.Text) & "','" & SqlValue(txtKODE.Text) & "','" & SqlValue(GetFieldValue("MBARANG", "KLP='" & SqlValue(txtKLP.Text) & "' AND KODE='" & SqlValue(txtKODE.Text) & "'", "TRACKING", "")) & "','" & SqlValue(txtSparePart.Text) & "','" & SqlValue(txtGD.Text) & "'," & txtQty.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'" & SqlValue(GetFieldValue("MBARANG", "KLP='" & SqlValue(txtKLP.Text) & "' AND KODE='" & SqlValue(txtKODE.Text) & "'", "SATUAN", "")) & "'," & txtHarga.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & txtTotal.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'" & SqlValue(ModuleProject.GetINPOS(txtKLP.Text & "." & txtKODE.Text)) & "')" & vbNewLine
            ExecuteSQL(sSQL)

            frmTerimaRetur2InputSP.RefreshGrid()
            ' Runs sp_HitungStock with sToko, KLP and KODE after the insert, so the new row is
            ' included.
            ExecuteSQL("CALL sp_HitungStock('" & SqlValue(sToko) & "','" & SqlValue(txtKLP.Text) & "','" & SqlValue(txtKODE.Text) & "')")


            ' Sums the totals for the parent row identified by frmTerimaRetur2InputSP.txtRecnum.
            ' IFNULL makes an empty set sum to 0, so the aggregate always returns a row.
            sSQL = "SELECT IFNULL(SUM(TOTAL),0) AS HARGA FROM TTERIMARETUR2C WHERE NO_FAKTUR='" & SqlValue(frmTerimaRetur2.txtFaktur.Text) & "' AND RECNUM_SN='" & SqlValue(frmTerimaRetur2InputSP.txtRecnum.Text) & "'"
            Dim objDs As New DataSet
            objDs = GetDataSet("HARGA", sSQL)
            If objDs.Tables("HARGA").Rows.Count > 0 Then
                ' For example, HARGA 100000, HARGA_RETUR 80000 and a summed total of 37500 give
                ' SELISIH 20000 and TOTAL_SP 37500.
                sSQL = "UPDATE TTERIMARETUR2B SET SELISIH=HARGA-HARGA_RETUR,TOTAL_SP=" & CDbl(objDs.Tables("HARGA").Rows(0)("HARGA")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE NO_FAKTUR='" & SqlValue(frmTerimaRetur2.txtFaktur.Text) & "' AND RECNUM='" & SqlValue(frmTerimaRetur2InputSP.txtRecnum.Text) & "'"
                ExecuteSQL(sSQL)

                ' A separate statement, so it reads the SELISIH and TOTAL_SP just written; with
                ' the numbers above TOTAL becomes 57500.
                sSQL = "UPDATE TTERIMARETUR2B SET TOTAL=SELISIH+TOTAL_SP WHERE NO_FAKTUR='" & SqlValue(frmTerimaRetur2.txtFaktur.Text) & "' AND RECNUM='" & SqlValue(frmTerimaRetur2InputSP.txtRecnum.Text) & "'"
                ExecuteSQL(sSQL)
                frmTerimaRetur2.RefreshGrid(frmTerimaRetur2.txtFaktur.Text, "")
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub txtSparePart_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSparePart.KeyPress
        ' Discards every typed character, so the item name can only be set through the lookup
        ' prompts.
        e.Handled = True
    End Sub
End Class
