' Adds a spare-part line to a detail table named by frmInputSparePart.txtTable plus "C", under the
' invoice and record number shown on frmInputSparePart. The item and the MGUDANG code are picked
' through lookup prompts that return the chosen row in sValues. Quantity times HARGA gives the
' line total. On save the line is inserted, the matching "B" header row gets TOTAL_SP set to the
' sum of the detail TOTAL values, and the grids on frmGantiRetur2InputSP and frmInputSparePart are
' refreshed. sRecnumSP must be set before the form loads, because Load runs RefreshData, which
' picks between an empty entry and a loaded record.
Imports BELREVEX.CELLULAR

Public Class frmInputSparePart2
    ''' <summary>
    ''' Set by the caller before the form is shown; empty means a new entry. RefreshData pastes it
    ''' unquoted into its RECNUM filter, and SimpanData stores it in RECNUM_SN.
    ''' </summary>
    Public sRecnumSP As String = ""
    ''' <summary>
    ''' True only after RefreshData found an existing row; Activated reads it to choose the starting
    ''' field.
    ''' </summary>
    Private bEdit As Boolean = False
    ''' <summary>
    ''' Setting txtQty to 0 fires HitungTotal, so txtTotal also ends at 0. txtKODE, txtKLP and
    ''' txtNamaSP2 are left untouched.
    ''' </summary>
    Private Sub ClearForm()
        txtSparePart.Text = "" : txtGD.Text = "" : txtQty.Value = 0 : txtHarga.Value = 0 : txtTotal.Value = 0
    End Sub

    ''' <summary>
    ''' Passing True makes txtSparePart and txtGD editable and shows their lookup buttons. Passing
    ''' False makes them read-only and hides the buttons, so a loaded record keeps its item and
    ''' MGUDANG code. Qty and HARGA stay editable in both cases.
    ''' </summary>
    Private Sub ControlLocked(ByVal blocked As Boolean)
        With txtSparePart
            .Properties.ReadOnly = Not blocked
            .Properties.Buttons(0).Visible = blocked

        End With
        With txtGD
            .Properties.ReadOnly = Not blocked
            .Properties.Buttons(0).Visible = blocked
        End With
        With txtQty
            .Properties.ReadOnly = False
        End With
        With txtHarga
            .Properties.ReadOnly = False
        End With

    End Sub


    Private Sub RefreshData()
        Try
            sSQL = "SELECT * FROM " & frmInputSparePart.txtTable.Text & "C "
            If sRecnumSP = "" Then
                ' WHERE 1=0 returns no rows, which sends the form into the empty new-entry branch
                ' below.
                sSQL &= "WHERE 1=0"
            Else
                sSQL &= "WHERE(RECNUM = " & sRecnumSP & ")"
            End If
            Dim DS As New DataSet

            DS = GetDataSet("SP", sSQL)
            If DS.Tables("SP").Rows.Count > 0 Then
                txtSparePart.Text = DS.Tables("SP").Rows(0)("NAMA").ToString
                txtKLP.Text = DS.Tables("SP").Rows(0)("KLP").ToString
                txtKODE.Text = DS.Tables("SP").Rows(0)("KODE").ToString
                txtGD.Text = DS.Tables("SP").Rows(0)("GD").ToString
                ' CDbl throws on a null QTY or HARGA; the Catch shows the message, and fields not
                ' yet assigned keep their previous contents.
                txtQty.Value = CDbl(DS.Tables("SP").Rows(0)("QTY"))
                txtHarga.Value = CDbl(DS.Tables("SP").Rows(0)("HARGA"))


                ' A loaded record locks item and MGUDANG code, leaving only quantity and HARGA to
                ' change.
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

    Private Sub frmInputSparePart2_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' A loaded record starts on quantity, because the item field is locked; a new entry starts
        ' on the item.
        If bEdit Then
            txtQty.Focus()
        Else
            txtSparePart.Focus()
        End If
    End Sub

    Private Sub frmInputSparePart2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter is turned into a Tab keystroke so it moves focus to the next control; Escape
        ' closes the dialog.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmInputSparePart2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        With cmdSimpan
            .ImageList = frmUtama.ToolbarImageList2
            .ImageIndex = 6
        End With
        With cmdKeluar
            .ImageList = frmUtama.ToolbarImageList2
            .ImageIndex = 7
        End With


        ' Runs after the button images are set, and relies on sRecnumSP already being assigned by
        ' the caller.
        RefreshData()
    End Sub
    Private Sub txtGD_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        ' The prompt lists MGUDANG rows whose TIPE is not '1'; IFNULL maps a null TIPE to '0', so
        ' those rows are listed too. On confirm, sValues(0) holds the chosen KODE.
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", _
                        "MGUDANG", New String() {"Kode", "Daftar Gudang"}, _
                        True, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, _
                        enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") _
        Then
            txtGD.Text = sValues(0)
        End If
    End Sub

    Private Sub txtGD_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", _
                            "MGUDANG", New String() {"Kode", "Daftar Gudang"}, _
                            True, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, _
                            enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") _
            Then
                txtGD.Text = sValues(0)
            End If

        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter opens the prompt only when the code is empty or bValidFieldValue finds no
            ' MGUDANG row with that KODE; a known code lets Enter pass on.
            If txtGD.Text = "" Or Not bValidFieldValue("MGUDANG", "KODE='" & SqlText(txtGD.Text) & "'") Then
                If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", _
                                "MGUDANG", New String() {"Kode", "Daftar Gudang"}, _
                                True, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, _
                                enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") _
                Then
                    txtGD.Text = sValues(0)
                End If
            End If
        End If
    End Sub

    Private Sub txtGD_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGD.EditValueChanged
        ' Shows NAMA for the typed code, or "" when no row matches. It runs on every change,
        ' including the reset done by ClearForm.
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & SqlText(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub
    Private Sub txtSparePart_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSparePart.ButtonClick
        ' The LEFT JOIN keeps items with no MGUDANGDETIL rows, and IFNULL inside SUM gives them a
        ' PERSEDIAAN of 0. Only items with TRACKING 2 or 3 are offered.
        sSQL = "SELECT * FROM (SELECT A.NAMA,A.PN,A.TRACKING,SUM(IFNULL(B.STOCK,0)) AS PERSEDIAAN,A.HJUAL,A.MIN_JUAL,A.KODE," &
                "A.KLP,A.SATUAN " &
                "FROM MBARANG A LEFT JOIN MGUDANGDETIL B ON A.KLP=B.KLP AND A.KODE=B.KODE " &
                "WHERE A.TRACKING IN ('2','3') " &
                "GROUP BY A.NAMA,A.PN,A.TRACKING,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,B.KLP,A.SATUAN) TBA "
        If ShowPromptBarang("Prompt Barang", sSQL, "MBARANG", _
                      New String() {"Nama Barang", "P/N", " ", "Persediaan", "Std. Jual", "Min. Jual", "Kode", " ", " ", "Toko"}, _
                      False, New String() {"NAMA"}, _
                      New Integer() {200, 100, 20, 100, 100, 100, 0, 0, 0, 60}, New Boolean() {True, False, True, True, True, True, False, False, False, IIf(bAdaToko, True, False)}, True) _
        Then
            ' Indexes 6 and 7 match the KODE and KLP positions in the inner SELECT list, where
            ' NAMA is 0.
            txtSparePart.Text = sValues(0)
            txtKODE.Text = sValues(6)
            txtKLP.Text = sValues(7)

        End If
    End Sub

    Private Sub txtSparePart_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSparePart.EditValueChanged


    End Sub

    Private Sub txtSparePart_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSparePart.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter opens the prompt only while the field is empty, and F1 always opens it.
            ' KeyPress blocks typing, so the prompt is the only way to fill this field.
            If txtSparePart.Text = "" Then
                sSQL = "SELECT * FROM (SELECT A.NAMA,A.PN,A.TRACKING,SUM(IFNULL(B.STOCK,0)) AS PERSEDIAAN,A.HJUAL,A.MIN_JUAL,A.KODE," &
                "A.KLP,A.SATUAN " &
                "FROM MBARANG A LEFT JOIN MGUDANGDETIL B ON A.KLP=B.KLP AND A.KODE=B.KODE " &
                "WHERE A.TRACKING IN ('2','3') " &
                "GROUP BY A.NAMA,A.PN,A.TRACKING,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,B.KLP,A.SATUAN) TBA "
                If ShowPromptBarang("Prompt Barang", sSQL, "MBARANG", _
                              New String() {"Nama Barang", "P/N", " ", "Persediaan", "Std. Jual", "Min. Jual", "Kode", " ", " ", "Toko"}, _
                              False, New String() {"NAMA"}, _
                              New Integer() {200, 100, 20, 100, 100, 100, 0, 0, 0, 60}, New Boolean() {True, False, True, True, True, True, False, False, False, IIf(bAdaToko, True, False)}, True) _
                Then
                    txtSparePart.Text = sValues(0)
                    txtKODE.Text = sValues(6)
                    txtKLP.Text = sValues(7)

                End If
            End If

        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT * FROM (SELECT A.NAMA,A.PN,A.TRACKING,SUM(IFNULL(B.STOCK,0)) AS PERSEDIAAN,A.HJUAL,A.MIN_JUAL,A.KODE," &
                "A.KLP,A.SATUAN " &
                "FROM MBARANG A LEFT JOIN MGUDANGDETIL B ON A.KLP=B.KLP AND A.KODE=B.KODE " &
                "WHERE A.TRACKING IN ('2','3') " &
                "GROUP BY A.NAMA,A.PN,A.TRACKING,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,B.KLP,A.SATUAN) TBA "
            If ShowPromptBarang("Prompt Barang", sSQL, "MBARANG", _
                          New String() {"Nama Barang", "P/N", " ", "Persediaan", "Std. Jual", "Min. Jual", "Kode", " ", " ", "Toko"}, _
                          False, New String() {"NAMA"}, _
                          New Integer() {200, 100, 20, 100, 100, 100, 0, 0, 0, 60}, New Boolean() {True, False, True, True, True, True, False, False, False, IIf(bAdaToko, True, False)}, True) _
            Then
                txtSparePart.Text = sValues(0)
                txtKODE.Text = sValues(6)
                txtKLP.Text = sValues(7)

            End If
        End If
    End Sub

    Private Sub HitungTotal()
        ' For example, a quantity of 3 and a HARGA of 2.5 give 7.5. The method is called from both
        ' editors' change events, so the total follows every edit.
        txtTotal.Value = txtQty.Value * txtHarga.Value
    End Sub

    Private Sub txtQty_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQty.EditValueChanged
        HitungTotal()
    End Sub

    Private Sub txtHarga_EditValueChanged(sender As Object, e As EventArgs) Handles txtHarga.EditValueChanged
        HitungTotal()
    End Sub

    Private Sub cmdKeluar_Click(sender As Object, e As EventArgs) Handles cmdKeluar.Click
        Close()
    End Sub

    Private Sub cmdSimpan_Click(sender As Object, e As EventArgs) Handles cmdSimpan.Click
        ' Validation must pass before the insert. Clearing afterwards readies the form for the
        ' next line without closing it.
        If Not DataIsValid() Then Exit Sub

        SimpanData()
        ClearForm()
        txtSparePart.Focus()
    End Sub

    Private Function DataIsValid() As Boolean
        Try
            If txtSparePart.Text = "" Then
                MsgBox("Spare part tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtSparePart.Focus()
                Return False
            End If
            ' Only a zero quantity is rejected; a HARGA of 0 is accepted.
            If txtQty.Value = 0 Then
                MsgBox("Qty tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtQty.Focus()
                Return False
            End If


            Return True
        Catch ex As Exception

        End Try
    End Function
    Private Function SqlText(ByVal sValue As String) As String
        ' Backslashes are doubled first, so the backslashes added for quotes are not doubled
        ' again. For example, A'B\C becomes A''B\\C.
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub SimpanData()
        Try
            ' Every save inserts a new row, even when the form was opened on an existing record.
            sSQL = "INSERT INTO " & frmInputSparePart.txtTable.Text & "C" &
                    "(NO_FAKTUR,RECNUM_SN,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,HARGA,TOTAL,INPOS)" & vbCrLf

            ' TRACKING and SATUAN are read from MBARANG by KLP and KODE. NAMA is txtSparePart and
            ' txtNamaSP2 joined by a space. Numbers are formatted with the invariant culture, so
            ' the decimal separator is "." whatever the machine's locale.
            sSQL = sSQL & "VALUES ('" & SqlText(frmInputSparePart.txtFaktur.Text) & "','" & SqlText(sRecnumSP) & "','" & SqlText(txtKLP.Text) & "','" &
                          SqlText(txtKODE.Text) & "','" & SqlText(GetFieldValue("MBARANG", "KLP='" & SqlText(txtKLP.Text) & "' AND KODE='" & SqlText(txtKODE.Text) & "'",
                                                               "TRACKING", "").ToString) & "'," &
                     "'" & txtSparePart.Text.Replace("\", "\\").Replace("'", "''") & " " & txtNamaSP2.Text.Replace("\", "\\").Replace("'", "''") & "','" & SqlText(txtGD.Text) & "'," & txtQty.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'" &
                         SqlText(GetFieldValue("MBARANG", "KLP='" & SqlText(txtKLP.Text) & "' AND KODE='" & SqlText(txtKODE.Text) & "'", "SATUAN", "").ToString) & "'," &
                          txtHarga.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & txtTotal.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'" & SqlText(GetINPOS(txtKLP.Text & "." & txtKODE.Text).ToString) & "')" & vbCrLf


            ExecuteSQL(sSQL)

            frmGantiRetur2InputSP.RefreshGrid()
            ' IFNULL makes the sum 0 when no detail rows match, so the header update below still
            ' gets a number.
            sSQL = "SELECT IFNULL(SUM(TOTAL),0) AS HARGA FROM " & frmInputSparePart.txtTable.Text & "C WHERE NO_FAKTUR='" & SqlText(frmInputSparePart.txtFaktur.Text) & "' " &
                    "AND RECNUM_SN='" & SqlText(frmInputSparePart.txtRecnum.Text) & "'"
            Dim DS As New DataSet
            DS = GetDataSet("HARGA", sSQL)
            If DS.Tables("HARGA").Rows.Count > 0 Then
                ' The header TOTAL is rebuilt from the new TOTAL_SP plus NILAI_RETUR, and the
                ' header grid is refreshed only after this update.
                sSQL = "UPDATE " & frmInputSparePart.txtTable.Text & "B SET TOTAL_SP=" & CDbl(DS.Tables("HARGA").Rows(0)("HARGA")).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," &
                        "TOTAL=TOTAL_SP+NILAI_RETUR " &
                        "WHERE NO_FAKTUR='" & SqlText(frmInputSparePart.txtFaktur.Text) & "' AND RECNUM='" & SqlText(frmInputSparePart.txtRecnum.Text) & "'"
                ExecuteSQL(sSQL)

                frmInputSparePart.RefreshGrid()
            End If

        Catch ex As Exception
            ' One Try covers every step, so if a later step fails, the earlier insert stays in
            ' place and only the message is shown.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub txtSparePart_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSparePart.KeyPress
        ' Swallowing every typed character keeps the field read-only to the keyboard while KeyDown
        ' still reacts to Enter and F1.
        e.Handled = True
    End Sub

    Private Sub txtHarga_KeyDown(sender As Object, e As KeyEventArgs) Handles txtHarga.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on the last field saves straight away, running the same validation as the save
            ' button.
            cmdSimpan.PerformClick()
        End If

    End Sub


End Class
