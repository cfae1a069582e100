' Provides the entry dialog for adding a spare-part line to a service job, writing a
' TKERJASERVICEB row tied to the work number shown on frmPengerjaanService. On load, RefreshData
' decides the mode: a non-empty sRecnum loads an existing row and sets bEdit, which makes the form
' view-only. An empty sRecnum starts a blank new entry. Lookup prompts fill the part, its KODE/KLP
' keys and the warehouse, and quantity or price edits recompute the total. Save runs DataIsValid,
' then SimpanData, which inserts only when bEdit is False and then refreshes the parent grid.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Public Class frmPengerjaanServiceInput

    ''' <summary>
    ''' True once RefreshData has loaded an existing row. SimpanData skips the INSERT while this is
    ''' set.
    ''' </summary>
    Dim bEdit As Boolean = False
    ''' <summary>
    ''' Set by the caller before the form loads. It is concatenated into the WHERE clause as a bare
    ''' number, so it must hold a numeric RECNUM or stay empty.
    ''' </summary>
    Public sRecnum As String = ""
    ''' <summary>
    ''' Doubles backslashes and single quotes so free text can sit inside a quoted SQL literal. For
    ''' example, O'Neil becomes O''Neil. Nothing returns an empty string.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function
    Private Sub ClearForm()
        txtSparePart.Text = ""
        txtTeks.Text = ""
        txtGD.Text = ""
        txtQty.Value = 0
        txtHarga.Value = 0
        txtTotal.Value = 0
    End Sub
    ''' <summary>
    ''' The flag is inverted: passing False makes every input read-only, and passing True makes them
    ''' editable.
    ''' </summary>
    Private Sub ControlLocked(ByVal blocked As Boolean)
        txtSparePart.Properties.ReadOnly = Not blocked
        txtTeks.Properties.ReadOnly = Not blocked
        txtGD.Properties.ReadOnly = Not blocked
        txtQty.Properties.ReadOnly = Not blocked
        txtHarga.Properties.ReadOnly = Not blocked
    End Sub
    Private Sub RefreshData()
        Try
            ' sSQL is a shared variable outside this form, and other handlers here overwrite it
            ' too.
            sSQL = "SELECT * FROM TKERJASERVICEB "
            If sRecnum = "" Then
                ' The 1=0 condition returns the table structure with no rows, so a new entry falls
                ' into the clear-and-unlock branch below.
                sSQL = sSQL & "WHERE 1=0"
            Else
                sSQL = sSQL & "WHERE(RECNUM = " & sRecnum & ")"
            End If
            Dim ds As New DataSet
            ds = GetDataSet("TKERJASERVICEB", sSQL)
            If ds.Tables("TKERJASERVICEB").Rows.Count > 0 Then
                txtSparePart.Text = ds.Tables("TKERJASERVICEB").Rows(0).Item("NAMA").ToString
                txtTeks.Text = ds.Tables("TKERJASERVICEB").Rows(0).Item("TEKS").ToString
                txtGD.Text = ds.Tables("TKERJASERVICEB").Rows(0).Item("GD").ToString
                ' The loaded quantity and price fire the EditValueChanged handlers, so txtTotal is
                ' recomputed rather than read from the stored TOTAL column.
                txtQty.Value = CType(ds.Tables("TKERJASERVICEB").Rows(0).Item("QTY"), Double)
                txtHarga.Value = CType(ds.Tables("TKERJASERVICEB").Rows(0).Item("HARGA"), Double)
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
    ''' Runs on every activation, not only the first, so focus returns to the part field whenever
    ''' the dialog regains focus.
    ''' </summary>
    Private Sub frmPengerjaanServiceInput_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        txtSparePart.Focus()
    End Sub

    ''' <summary>
    ''' Enter is turned into Tab to walk through the fields in tab order, and Escape closes the
    ''' dialog without saving.
    ''' </summary>
    Private Sub frmPengerjaanServiceInput_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Button icons come from the main form's shared image list by fixed index. The data load runs
    ''' last, after the controls are set up.
    ''' </summary>
    Private Sub frmPengerjaanServiceInput_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cmdSimpan.ImageList = frmUtama.ToolbarImageList2
        cmdSimpan.ImageIndex = 6
        cmdKeluar.ImageList = frmUtama.ToolbarImageList2
        cmdKeluar.ImageIndex = 7
        RefreshData()
    End Sub

    Private Sub txtGD_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtGD.ButtonClick
        ' The prompt lists warehouses whose TIPE is not '1'; a NULL TIPE counts as '0', so those
        ' warehouses appear. On confirm, the first selected value, the KODE column, goes into the
        ' field.
        If ShowPrompt("Prompt Gudang",
                 "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'",
                 "MGUDANG",
                 New String() {"Kode", "Daftar Gudang"},
                 True,
                 New String() {"KODE"},
                 New Integer() {100, 230},
                 New Boolean() {True, True},
                 enumMaster.BUKAN_MASTER,
                 eJTrans.Master,
                 "", "") Then
            txtGD.Text = sValues(0)
        End If
    End Sub

    Private Sub txtGD_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang",
                     "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'",
                     "MGUDANG",
                     New String() {"Kode", "Daftar Gudang"},
                     True,
                     New String() {"KODE"},
                     New Integer() {100, 230},
                     New Boolean() {True, True},
                     enumMaster.BUKAN_MASTER,
                     eJTrans.Master,
                     "", "") Then
                txtGD.Text = sValues(0)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter opens the prompt only when the field is empty or its code has no MGUDANG row.
            ' This existence check does not apply the TIPE filter that the prompt uses.
            If txtGD.Text = "" Or Not bValidFieldValue("MGUDANG", "KODE='" & SqlText(txtGD.Text) & "'") Then
                If ShowPrompt("Prompt Gudang",
                         "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'",
                         "MGUDANG",
                         New String() {"Kode", "Daftar Gudang"},
                         True,
                         New String() {"KODE"},
                         New Integer() {100, 230},
                         New Boolean() {True, True},
                         enumMaster.BUKAN_MASTER,
                         eJTrans.Master,
                         "", "") Then
                    txtGD.Text = sValues(0)
                End If
            End If
        End If
    End Sub

    Private Sub txtGD_EditValueChanged(sender As Object, e As EventArgs) Handles txtGD.EditValueChanged
        ' Shows the warehouse name beside the code, or an empty string when no MGUDANG row
        ' matches. This runs on every edit, including keystrokes and prompt fills.
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & SqlText(txtGD.Text) & "'", "NAMA", "").ToString()
    End Sub

    Private Sub txtSparePart_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtSparePart.ButtonClick
        ' Lists items whose TRACKING is '2' or '3', with stock summed over all MGUDANGDETIL rows.
        ' The LEFT JOIN plus IFNULL gives items with no warehouse rows a stock of 0 instead of
        ' dropping them.
        sSQL = "SELECT * FROM (" &
               "SELECT A.NAMA,A.PN,A.TRACKING,SUM(IFNULL(B.STOCK,0)) AS PERSEDIAAN," &
               "A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,A.SATUAN " &
               "FROM MBARANG A LEFT JOIN MGUDANGDETIL B ON A.KLP=B.KLP AND A.KODE=B.KODE " &
               "WHERE A.TRACKING IN ('2','3') " &
               "GROUP BY A.NAMA,A.PN,A.TRACKING,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,B.KLP,A.SATUAN) TBA "
        If ShowPromptBarang(
             "Prompt Barang",
             sSQL,
             "MBARANG",
             New String() {"Nama Barang", "P/N", " ", "Persediaan", "Std. Jual", "Min. Jual", "Kode", " ", " ", "Toko"},
             False,
             New String() {"NAMA"},
             New Integer() {200, 100, 20, 100, 100, 100, 0, 0, 0, 60},
             New Boolean() {True,
                            False,
                            True,
                            True,
                            True,
                            True,
                            False,
                            False,
                            False,
                            IIf(bAdaToko = True, True, False)},
                 True) Then
            ' The picks follow the inner SELECT's column order: index 0 is NAMA, 6 is KODE and 7
            ' is KLP. These two keys drive the stock checks and the INSERT.
            txtSparePart.Text = sValues(0)
            txtKODE.Text = sValues(6)
            txtKLP.Text = sValues(7)
        End If
    End Sub


    Private Sub txtSparePart_EditValueChanged(sender As Object, e As EventArgs) Handles txtSparePart.EditValueChanged

    End Sub


    Private Sub txtSparePart_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSparePart.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter opens the prompt only while the part field is empty. F1 below always opens it.
            If txtSparePart.Text = "" Then
                sSQL = "SELECT * FROM (" &
                       "SELECT A.NAMA,A.PN,A.TRACKING,SUM(IFNULL(B.STOCK,0)) AS PERSEDIAAN," &
                       "A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,A.SATUAN " &
                       "FROM MBARANG A LEFT JOIN MGUDANGDETIL B ON A.KLP=B.KLP AND A.KODE=B.KODE " &
                       "WHERE A.TRACKING IN ('2','3') " &
                       "GROUP BY A.NAMA,A.PN,A.TRACKING,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,B.KLP,A.SATUAN) TBA "
                If ShowPromptBarang(
                     "Prompt Barang",
                     sSQL,
                     "MBARANG",
                     New String() {"Nama Barang", "P/N", " ", "Persediaan", "Std. Jual", "Min. Jual", "Kode", " ", " ", "Toko"},
                     False,
                     New String() {"NAMA"},
                     New Integer() {200, 100, 20, 100, 100, 100, 0, 0, 0, 60},
                     New Boolean() {True,
                                    False,
                                    True,
                                    True,
                                    True,
                                    True,
                                    False,
                                    False,
                                    False,
                                    IIf(bAdaToko = True, True, False)},
                 True) Then
                    txtSparePart.Text = sValues(0)
                    txtKODE.Text = sValues(6)
                    txtKLP.Text = sValues(7)
                End If
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT * FROM (" &
                   "SELECT A.NAMA,A.PN,A.TRACKING,SUM(IFNULL(B.STOCK,0)) AS PERSEDIAAN," &
                   "A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,A.SATUAN " &
                   "FROM MBARANG A LEFT JOIN MGUDANGDETIL B ON A.KLP=B.KLP AND A.KODE=B.KODE " &
                   "WHERE A.TRACKING IN ('2','3') " &
                   "GROUP BY A.NAMA,A.PN,A.TRACKING,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,B.KLP,A.SATUAN) TBA "
            If ShowPromptBarang(
                 "Prompt Barang",
                 sSQL,
                 "MBARANG",
                 New String() {"Nama Barang", "P/N", " ", "Persediaan", "Std. Jual", "Min. Jual", "Kode", " ", " ", "Toko"},
                 False,
                 New String() {"NAMA"},
                 New Integer() {200, 100, 20, 100, 100, 100, 0, 0, 0, 60},
                 New Boolean() {True,
                                False,
                                True,
                                True,
                                True,
                                True,
                                False,
                                False,
                                False,
                                IIf(bAdaToko = True, True, False)},
                 True) Then
                txtSparePart.Text = sValues(0)
                txtKODE.Text = sValues(6)
                txtKLP.Text = sValues(7)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Total is quantity times price; for example, 3 × 15000 gives 45000. Both input fields call
    ''' this on change, so the total follows either one.
    ''' </summary>
    Private Sub HitungTotal()
        txtTotal.Value = txtQty.Value * txtHarga.Value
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
    ''' After a save, the part, warehouse and amount fields are cleared and focus returns to the
    ''' part field so another line can be entered without closing the dialog.
    ''' </summary>
    Private Sub cmdSimpan_Click(sender As Object, e As EventArgs) Handles cmdSimpan.Click
        If Not DataIsValid() Then Exit Sub
        SimpanData()
        ClearForm()
        txtSparePart.Focus()
    End Sub
    ''' <summary>
    ''' Each Exit Function leaves the return value at its default of False, and so does any
    ''' exception caught below. Only reaching the end yields True.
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
            Else
                ' The stock checks run only for items whose TRACKING is "2" in MBARANG. Items with
                ' tracking "3" pass without a stock check.
                If GetFieldValue("MBARANG", "KLP='" & SqlText(txtKLP.Text) & "' AND KODE='" & SqlText(txtKODE.Text) & "'", "TRACKING", "").ToString() = "2" Then
                    Dim iStock As Double = GetStock(txtKLP.Text, txtKODE.Text, txtGD.Text)
                    Dim Qty As Double = Convert.ToDouble(txtQty.Value)
                    ' Rejects the line when it would drive the chosen warehouse negative. For
                    ' example, stock 5 and quantity 7 gives -2, so the line is refused.
                    If (iStock - Qty) < 0 Then
                        MsgBox("Persedian tidak mencukupi." & vbNewLine & "Sisa persediaan " & iStock & " " & GetFieldValue("MBARANG", "KLP='" & SqlText(txtKLP.Text) & "' AND KODE='" & SqlText(txtKODE.Text) & "'", "SATUAN", "") & " untuk Gudang " & txtGD.Text & ".", MsgBoxStyle.Information, "Message")
                        txtGD.Focus()
                        Exit Function
                    Else
                        Dim MIN_STOK As Double = 0
                        ' A missing or non-numeric MIN_STOCK leaves MIN_STOK at 0, which skips the
                        ' warning below.
                        Double.TryParse(GetFieldValue("MBARANG", "KLP='" & SqlText(txtKLP.Text) & "' AND KODE='" & SqlText(txtKODE.Text) & "'", "MIN_STOCK", "").ToString(), MIN_STOK)

                        If MIN_STOK > 0 Then
                            ' This only warns and still accepts the line. For example, stock 5,
                            ' quantity 2 and minimum 3 gives a remainder of 3, which is at or
                            ' below 3, so the warning shows.
                            If iStock - Qty <= MIN_STOK Then
                                MsgBox("Persedian Stok barang sudah melewati batas minumum stok, silahkan order barang kembali.", MsgBoxStyle.Information, "Message")
                            End If
                        End If
                    End If
                End If
            End If
            DataIsValid = True
        Catch ex As Exception

        End Try
    End Function
    Private Sub SimpanData()
        Try
            ' In edit mode no row is written; only the parent grid refresh below runs.
            If Not bEdit Then
                ' HPP is computed from the quantity and the item keys before the INSERT is built,
                ' and it is stored in the HPP column.
                Dim HPP As Double = ProsesHPP_T2(txtQty.Value, txtKLP.Text, txtKODE.Text)
                ' TRACKING and SATUAN are read from MBARANG at save time. Numbers use
                ' InvariantCulture so the decimal separator is always a dot whatever the machine
                ' locale. INPOS is looked up from "KLP.KODE".
                sSQL = "INSERT INTO TKERJASERVICEB(NO_KERJA,KLP,KODE,TRACKING,NAMA,TEKS,GD,QTY,SATUAN,HARGA,TOTAL,INPOS,HPP)" & vbNewLine &
                  "VALUES ('" & SqlText(frmPengerjaanService.txtNoKerja.Text) & "','" & SqlText(txtKLP.Text) & "','" & SqlText(txtKODE.Text) & "','" & GetFieldValue("MBARANG", "KLP='" & SqlText(txtKLP.Text) & "' AND KODE='" & SqlText(txtKODE.Text) & "'", "TRACKING", "") & "','" & SqlText(txtSparePart.Text) & "','" & SqlText(txtTeks.Text) & "','" & SqlText(txtGD.Text) & "'," & txtQty.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'" & GetFieldValue("MBARANG", "KLP='" & SqlText(txtKLP.Text) & "' AND KODE='" & SqlText(txtKODE.Text) & "'", "SATUAN", "") & "'," & txtHarga.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & txtTotal.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'" & GetINPOS(txtKLP.Text & "." & txtKODE.Text) & "'," & HPP.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")" & vbNewLine
                Debug.Print(sSQL)
                ExecuteSQL(sSQL)
            End If
            ' Reloads the parent form's grid for the same work number, so the new line shows
            ' there.
            frmPengerjaanService.RefreshGrid(frmPengerjaanService.txtNoKerja.Text)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Swallows every typed character, so the part name can only come from the prompt, which also
    ''' fills the matching KODE and KLP.
    ''' </summary>
    Private Sub txtSparePart_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSparePart.KeyPress
        e.Handled = True
    End Sub
End Class
