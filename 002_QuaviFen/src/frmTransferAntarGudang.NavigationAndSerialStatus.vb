' Event handlers for a form that moves goods between warehouses: grid behaviour, keyboard
' shortcuts, record navigation, serial-number views, user lookups and saving the header. Clicking
' an item row passes its RECNUM to RefreshGridSN, which loads that item's serials from
' TTRANSFERGUDANGC into the second grid. Previous and next navigation reload the form through
' RefreshData while bDariNavigasi is set. The serial dialog gets its context from IMEITEMP rows
' and ModulGlobal fields, which are filled before frmNewSN opens. Pressing Enter on a valid target
' user saves the header with SimpanData and then reloads the item grid.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports MySql.Data.MySqlClient

Partial Public Class frmTransferAntarGudang
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The focused handle is kept in iLastRow; the new-item row is excluded, so only existing rows
    ''' have their RECNUM passed to RefreshGridSN.
    ''' </summary>
    Private Sub GridView1_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles GridView1.RowCellClick
        iLastRow = GridView1.FocusedRowHandle
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = False Then RefreshGridSN(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString)
    End Sub

    Private Sub repEdit_KeyDown(sender As Object, e As KeyEventArgs) Handles repEdit.KeyDown
        ' Only Ctrl+Enter opens the edit form from this cell; a plain Enter is left to the grid.
        If e.Control = True And e.KeyCode = Keys.Enter Then frmEdit()
    End Sub

    Private Sub repSN_KeyDown(sender As Object, e As KeyEventArgs) Handles repSN.KeyDown
        If e.Control = True And e.KeyCode = Keys.Enter Then frmSN()
    End Sub

    Private Sub repDelete_KeyDown(sender As Object, e As KeyEventArgs) Handles repDelete.KeyDown
        ' iLastRow is set before DeleteGrid here, while the delete button handler calls DeleteGrid
        ' without updating it.
        If e.Control = True And e.KeyCode = Keys.Enter Then
            iLastRow = GridView1.FocusedRowHandle
            DeleteGrid()
        End If
    End Sub

    Private Sub cmdNext_Click(sender As Object, e As EventArgs) Handles cmdNext.Click
        ' True asks for the next note and False for the previous one; an empty result means there
        ' is no neighbouring note, and the form stays as it is.
        Dim sNoNota As String = GetFakturFromNavigation(Trans.TTRANSFERGUDANGA, txtNota.Text, True)
        If sNoNota <> "" Then
            ' The flag is True only while RefreshData runs, so code reached from it can tell a
            ' navigation load from other loads.
            bDariNavigasi = True
            RefreshData(sNoNota)
            bDariNavigasi = False
        End If
    End Sub

    Private Sub cmdPrev_Click(sender As Object, e As EventArgs) Handles cmdPrev.Click
        Dim sNoNota As String = GetFakturFromNavigation(Trans.TTRANSFERGUDANGA, txtNota.Text, False)
        If sNoNota <> "" Then
            bDariNavigasi = True
            RefreshData(sNoNota)
            bDariNavigasi = False
        End If
    End Sub

    Private Sub SimpleButton12_Click(sender As Object, e As EventArgs) Handles SimpleButton12.Click
        frmSN()
    End Sub

    Private Sub SimpleButton11_Click(sender As Object, e As EventArgs) Handles SimpleButton11.Click
        frmEdit()
    End Sub

    Private Sub SimpleButton10_Click(sender As Object, e As EventArgs) Handles SimpleButton10.Click
        DeleteGrid()
    End Sub

    Private Sub GridView1_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles GridView1.ShowingEditor
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = False Then
            ' For tracked rows (TRACKING = "1") the QTY and GD cells cannot be edited; the editor
            ' is cancelled and a TAB moves focus on.
            If GridView1.FocusedColumn.FieldName = "QTY" Then
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
                    e.Cancel = True
                    ' bTAB(0) makes the TAB alternate: the first cancelled visit sends TAB and
                    ' sets the flag, the next visit only clears it, then the cycle repeats.
                    If bTAB(0) = True Then
                        bTAB(0) = False
                    Else
                        SendKeys.Send("{TAB}")
                        bTAB(0) = True
                    End If
                End If
            End If
            If GridView1.FocusedColumn.FieldName = "GD" Then
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
                    e.Cancel = True
                    ' bTAB(1) does the same alternation for the GD column, separately from QTY.
                    If bTAB(1) = True Then
                        bTAB(1) = False
                    Else
                        SendKeys.Send("{TAB}")
                        bTAB(1) = True
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub GridView1_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        Select Case e.Column.Name
            Case "ROW_NO"
                ' Data rows show a 1-based number, so list index 0 shows "1." and index 4 shows
                ' "5."; a negative index shows the grid's row count instead.
                If e.ListSourceRowIndex >= 0 Then
                    e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
                Else
                    e.DisplayText = GridView1.RowCount.ToString & "."
                End If
        End Select
    End Sub

    Private Sub reLookNama_KeyPress(sender As Object, e As KeyPressEventArgs) Handles reLookNama.KeyPress
        ' Typed characters are discarded, so this lookup cell cannot be filled by typing.
        e.Handled = True
    End Sub

    Private Sub SimpleButton16_Click(sender As Object, e As EventArgs) Handles SimpleButton16.Click
        ' Runs only for a note that already exists in TTRANSFERGUDANGA, while the form is editable
        ' and the grid has rows.
        If bValidFieldValue("TTRANSFERGUDANGA", "NO_NOTA='" & MySqlHelper.EscapeString(txtNota.Text) & "'") = False Then Exit Sub
        If cmdSimpan.Enabled = False Then Exit Sub
        If GridView1.RowCount > 0 Then
            ' This session's IMEITEMP rows are cleared by RANDOM_ID before the note's serials are
            ' copied in, so rows from an earlier call do not mix in.
            ExecuteSQL("DELETE FROM IMEITEMP WHERE RANDOM_ID='" & ModulGlobal.RANDOM_ID & "'")
            '*** REFRESH HPP DATA
            sSQL = "INSERT INTO IMEITEMP(RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,HPP_SN,GD,RANDOM_ID) " & vbCrLf
            ' HPP_SN is written as 0 and GD as empty for every copied serial; rows follow
            ' TTRANSFERGUDANGC's RECNUM order.
            sSQL = sSQL & "SELECT RECNUM_BARANG,NO_NOTA AS NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,0 AS HPP_SN,'' AS GD,'" & ModulGlobal.RANDOM_ID & "' AS RANDOM_ID FROM TTRANSFERGUDANGC WHERE NO_NOTA='" & MySqlHelper.EscapeString(txtNota.Text) & "' ORDER BY RECNUM "
            ExecuteSQL(sSQL)

            ModulGlobal.bCtrl_F4 = True
            ModulGlobal.snNota = txtNota.Text
            ' KLP and KODE are cleared so an item chosen in an earlier call does not carry into
            ' this view of the whole note.
            ModulGlobal.snKLP = ""
            ModulGlobal.snKode = ""

            ' Source and target warehouses are handed over through ModulGlobal, and frmNewSN reads
            ' them from there.
            ModulGlobal.snGD = txtDrGD.Text
            ModulGlobal.snGDke = txtKeGD.Text
            frmNewSN.Refresh()
            frmNewSN.Text = "Serial Number - Transfer Gudang"
            frmNewSN.sn_Form = frmNewSN.sForm.TTRANSFERGUDANGC
            frmNewSN.txtNamaBarang.Text = "[Shift + F4]"
            frmNewSN.txtNoFaktur.Text = txtNota.Text
            frmNewSN.ShowDialog()
            frmNewSN = Nothing
        End If
    End Sub

    Private Sub GridView1_GotFocus(sender As Object, e As EventArgs) Handles GridView1.GotFocus
    End Sub

    Public Sub RefreshGridSN(ByVal sRecnumBarang As String)
        Try
            ' The item's RECNUM is passed as a parameter, and only serials of that one item are
            ' selected.
            da2Trading = New MySql.Data.MySqlClient.MySqlDataAdapter("SELECT * FROM TTRANSFERGUDANGC WHERE RECNUM_BARANG=@RECNUM_BARANG ORDER BY RECNUM", CN)
            da2Trading.SelectCommand.Parameters.AddWithValue("@RECNUM_BARANG", sRecnumBarang)
            ' The command builder gives da2Trading insert, update and delete commands, so edits to
            ' dt2Trading can be written back through the same adapter.
            cb2Trading = New MySql.Data.MySqlClient.MySqlCommandBuilder(da2Trading)
            dt2Trading = New DataTable
            da2Trading.Fill(dt2Trading)
            GridControl1.DataSource = dt2Trading
        Catch ex As Exception
            ' On failure a message is shown and GridControl1 keeps whatever it was bound to
            ' before.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub GridView2_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView2.CustomColumnDisplayText
        Select Case e.Column.Name
            Case "ROW_NO2"
                ' Same numbering as the item grid: 1-based for data rows, row count otherwise.
                If e.ListSourceRowIndex >= 0 Then
                    e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
                Else
                    e.DisplayText = GridView2.RowCount.ToString & "."
                End If
        End Select
    End Sub

    Private Sub GridView1_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GridView1.FocusedRowChanged
    End Sub

    Private Sub txtUserTuju_EditValueChanged(sender As Object, e As EventArgs) Handles txtUserTuju.EditValueChanged
        ' The UID is looked up in MLOGIN and its NAMA is shown, with "" passed as the fallback
        ' value.
        txtNUserTuju.Text = GetFieldValue("MLOGIN", "UID='" & MySqlHelper.EscapeString(txtUserTuju.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtUserTuju_KeyDown(sender As Object, e As KeyEventArgs) Handles txtUserTuju.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' An empty or unknown user opens the picker, which leaves out ADMINISTRATOR;
            ' sValues(0) is the chosen UID column.
            If txtUserTuju.Text = "" Or bValidFieldValue("MLOGIN", "UID='" & MySqlHelper.EscapeString(txtUserTuju.Text) & "'") = False Then
                If ShowPrompt("Prompt User",
                     "SELECT UID,NAMA,LVL FROM MLOGIN WHERE UID<>'ADMINISTRATOR' ", "MLOGIN",
                     {"User ID", "Nama", "Level"},
                     True, {}, {100, 300, 200}, {True, True, True},
                     enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtUserTuju.Text = sValues(0)
                End If
            Else
                ' A valid user saves the header, reloads the items and puts focus on the second
                ' visible column for the next entry.
                If DataIsValid() = False Then Exit Sub
                SimpanData()

                GridView1.RefreshData()
                RefreshGrid(txtNota.Text, "")
                grdGrid.Focus()
                GridView1.FocusedColumn = GridView1.VisibleColumns(1)
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 always opens the picker, even when the current user is valid.
            If ShowPrompt("Prompt User",
                    "SELECT UID,NAMA,LVL FROM MLOGIN WHERE UID<>'ADMINISTRATOR' ", "MLOGIN",
                    {"User ID", "Nama", "Level"},
                    True, {}, {100, 300, 200}, {True, True, True},
                    enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtUserTuju.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtUserTuju_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtUserTuju.ButtonClick
        If ShowPrompt("Prompt User",
                 "SELECT UID,NAMA,LVL FROM MLOGIN WHERE UID<>'ADMINISTRATOR' ", "MLOGIN",
                 {"User ID", "Nama", "Level"},
                 True, {}, {100, 300, 200}, {True, True, True},
                 enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtUserTuju.Text = sValues(0)
        End If
    End Sub

    Private Sub txtUserBuat_EditValueChanged(sender As Object, e As EventArgs) Handles txtUserBuat.EditValueChanged
        txtNUserBuat.Text = GetFieldValue("MLOGIN", "UID='" & MySqlHelper.EscapeString(txtUserBuat.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtUserTerima_EditValueChanged(sender As Object, e As EventArgs) Handles txtUserTerima.EditValueChanged
        txtNUserTerima.Text = GetFieldValue("MLOGIN", "UID='" & MySqlHelper.EscapeString(txtUserTerima.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub SimpleButton8_Click(sender As Object, e As EventArgs) Handles SimpleButton8.Click
        ' Scanning is blocked while bDariFormKey is set or the form is read-only; JFormBarcode
        ' tells the scan form which transaction it is feeding.
        If bDariFormKey = True Then Exit Sub
        If cmdSimpan.Enabled = False Then Exit Sub

        JFormBarcode = eJTrans.TransferGudang
        frmScanBarcode.Show(Me)
    End Sub

    Private Sub RefreshStatusSN(Optional sKLP As String = "", Optional sKODE As String = "")
        ' Joins each item line (B) to its serials (C) for the current note, and the item's HARGA
        ' is the price written to every serial of that item.
        sSQL = "SELECT B.NO_NOTA,B.NAMA,B.HARGA,C.SN,C.RECNUM " &
               "FROM TTRANSFERGUDANGB B INNER JOIN TTRANSFERGUDANGC C ON B.RECNUM=C.RECNUM_BARANG " &
               "WHERE B.NO_NOTA='" & MySqlHelper.EscapeString(txtNota.Text) & "' "
        ' The filter applies only when both KLP and KODE are given; one alone is ignored and the
        ' whole note is processed.
        If sKLP <> "" And sKODE <> "" Then
            sSQL = sSQL & "AND B.KLP='" & MySqlHelper.EscapeString(sKLP) & "' AND B.KODE='" & MySqlHelper.EscapeString(sKODE) & "' "
        End If
        sSQL = sSQL & "ORDER BY B.NAMA,C.SN "
        Dim dsData As New DataSet
        dsData = GetDataSet("TTRANSFERGUDANGC", sSQL)
        If dsData.Tables("TTRANSFERGUDANGC").Rows.Count > 0 Then
            frmProgress.Text = "REFRESH IMEI :"
            frmProgress.PB.Text = 0
            frmProgress.PB.Properties.Step = 1
            frmProgress.PB.Properties.PercentView = True
            frmProgress.PB.Properties.Minimum = 0
            ' The maximum is rows minus one with a step of 1; for 5 rows it is 4, and the label
            ' shows the total and a zero-based index such as "[5] 0".
            frmProgress.PB.Properties.Maximum = dsData.Tables("TTRANSFERGUDANGC").Rows.Count - 1
            frmProgress.Show()
            Dim sGagal As String = ""
            For n = 0 To dsData.Tables("TTRANSFERGUDANGC").Rows.Count - 1
                frmProgress.lblInfo.Text = "[" & dsData.Tables("TTRANSFERGUDANGC").Rows.Count & "] " & n & " | " & dsData.Tables("TTRANSFERGUDANGC").Rows(n)("NAMA").ToString & " : " & dsData.Tables("TTRANSFERGUDANGC").Rows(n)("SN").ToString
                frmProgress.lblInfo.Update()
                frmProgress.PB.PerformStep()
                frmProgress.PB.Update()
                ' Errors are collected per row and shown after the loop, so one bad row (for example
                ' a null HARGA failing CDbl) does not stop the rest from being updated.
                Try
                    ' Only serials that already have a STATUS_SN row with this note as BUKTI are
                    ' updated; no rows are inserted.
                    If bValidFieldValue("STATUS_SN", "SN='" & MySqlHelper.EscapeString(dsData.Tables("TTRANSFERGUDANGC").Rows(n)("SN").ToString) & "' AND BUKTI='" & MySqlHelper.EscapeString(txtNota.Text) & "'") Then
                        ' Invariant culture gives the price a dot as decimal separator whatever
                        ' the machine's locale, so 1500.5 is written as '1500.5'.
                        ExecuteSQL("UPDATE STATUS_SN SET HARGA='" & CDbl(dsData.Tables("TTRANSFERGUDANGC").Rows(n)("HARGA")).ToString(System.Globalization.CultureInfo.InvariantCulture) & "' WHERE SN='" & MySqlHelper.EscapeString(dsData.Tables("TTRANSFERGUDANGC").Rows(n)("SN").ToString) & "' AND BUKTI='" & MySqlHelper.EscapeString(txtNota.Text) & "'")
                    End If
                Catch ex As Exception
                    sGagal = sGagal & dsData.Tables("TTRANSFERGUDANGC").Rows(n)("SN").ToString & " : " & ex.Message & vbCrLf
                End Try
            Next
            frmProgress.Close()
            If sGagal <> "" Then MsgBox(sGagal)
        End If
    End Sub

    ''' <summary>
    ''' Saves the header: the first save inserts it with the creating, sending and receiving users
    ''' and the creating time and shop, a later one updates it with the editing user and time. The
    ''' receiving user stays as saved, since frmTransferGudangTerima records the receipt; an empty
    ''' one means the goods are still on their way.
    ''' </summary>
    Private Sub SimpanData()
        ' ICETAK is fixed at 0 on insert; @p10 and @p11 are the creating user and time here but
        ' the editing user and time in the UPDATE.
        Dim sQuery As String = "INSERT INTO TTRANSFERGUDANGA(NO_NOTA,REF,TGL,CABANG,DR_GD,KE_GD,KET,USER_TUJU,USER_BUAT,USER_TERIMA,ICETAK,USER_NAME,TGL_INPUT,TOKO) " &
                               "VALUES (@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,0,@p10,@p11,@p12)"
        If bValidFieldValue("TTRANSFERGUDANGA", "NO_NOTA='" & EscapeSql(txtNota.Text) & "'") Then
            ' The UPDATE leaves out @p8, @p9 and @p12, so USER_BUAT, USER_TERIMA and TOKO keep
            ' their stored values even though all parameters are still passed.
            sQuery = "UPDATE TTRANSFERGUDANGA SET REF=@p1,TGL=@p2,CABANG=@p3,DR_GD=@p4,KE_GD=@p5,KET=@p6,USER_TUJU=@p7,USER_EDIT=@p10,TGL_EDIT=@p11 WHERE NO_NOTA=@p0"
        End If
        ' CABANG takes txtToko only when bAdaToko is set, and sToko otherwise; TOKO is always
        ' sToko.
        ExecuteSQLParam(sQuery, txtNota.Text, txtRef.Text, dtTgl.DateTime, IIf(bAdaToko, txtToko.Text, sToko), txtDrGD.Text, txtKeGD.Text, txtKet.Text,
                        txtUserTuju.Text, txtUserBuat.Text, txtUserTerima.Text, sUserName, Now, sToko)
    End Sub

End Class
