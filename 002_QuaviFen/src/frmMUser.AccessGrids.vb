' Manages a user's access lists on the user form: warehouses in MLOGIN_GD (grid 1), payment types
' in MLOGIN_TIPEBAYAR (grid 2) and a second warehouse list in MLOGIN_GD_LR (grid 3), each keyed by
' the UID in txtUserID. Each code box is filled from a ShowPrompt pick list, and the picked row
' comes back in the shared sValues array. Each code change looks up the matching name into a
' companion box. Add buttons insert a (UID, code, name) row unless it already exists, and delete
' actions remove the focused row; both end by reloading the affected grid. SQL is built as text,
' often in the shared CELLULAR.sSQL buffer, with every user value passed through EscapeSql.
Imports BELREVEX
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class frmMUser
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs on each change of the warehouse code and keeps txtNamaGD in step with it;
    ''' SimpleButton3_Click later stores that name as NAMA.
    ''' </summary>
    Private Sub txtGD_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGD.EditValueChanged
        txtNamaGD.Text = CELLULAR.GetFieldValue("MGUDANG", "KODE='" & EscapeSql(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Opens the warehouse pick list, whose query puts a synthetic row (code SG, name #SEMUA
    ''' GUDANG#, address '-') ahead of the real warehouses.
    ''' </summary>
    Private Sub txtGD_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        Dim b As Boolean
        ' sSQL is a shared buffer that other handlers overwrite, so the query is rebuilt here on
        ' each call.
        CELLULAR.sSQL = "SELECT '#SEMUA GUDANG#' AS NAMA,'-' AS AL1,'SG' AS KODE " & vbCrLf
        CELLULAR.sSQL += "UNION ALL " & vbCrLf
        ' IFNULL makes a NULL TIPE count as '0', so such warehouses are listed; only rows with
        ' TIPE '1' are left out, e.g. TIPE NULL, '0' and '2' all appear.
        CELLULAR.sSQL += "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' " & vbCrLf
        b = ShowPrompt("Prompt Gudang",
                       CELLULAR.sSQL,
                       "MGUDANG",
                       {"Nama", "Alamat", "Kode"},
                       True,
                       {"KODE"},
                       {250, 230, 100},
                       {True, True, True},
                       ModulGlobal.enumMaster.BUKAN_MASTER,
                       ModuleProject.eJTrans.Master,
                       "",
                       "")
        ' sValues(2) is the third column of the picked row, which in this query is KODE; when
        ' ShowPrompt returns False the box keeps its value.
        If b Then
            txtGD.Text = sValues(2)
        End If
    End Sub

    ''' <summary>
    ''' F1 opens the same pick list as the edit button; the query and the sValues(2) index must stay
    ''' in step with txtGD_ButtonClick.
    ''' </summary>
    Private Sub txtGD_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGD.KeyDown
        Dim b As Boolean
        If e.KeyCode = Keys.F1 Then
            CELLULAR.sSQL = "SELECT '#SEMUA GUDANG#' AS NAMA,'-' AS AL1,'SG' AS KODE " & vbCrLf
            CELLULAR.sSQL += "UNION ALL " & vbCrLf
            CELLULAR.sSQL += "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' " & vbCrLf
            b = ShowPrompt("Prompt Gudang",
                           CELLULAR.sSQL,
                           "MGUDANG",
                           {"Nama", "Alamat", "Kode"},
                           True,
                           {"KODE"},
                           {250, 230, 100},
                           {True, True, True},
                           ModulGlobal.enumMaster.BUKAN_MASTER,
                           ModuleProject.eJTrans.Master,
                           "",
                           "")
            If b Then
                txtGD.Text = sValues(2)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Numbers grid 1's ROW_NO column from the data source index, so source row 2 shows "3."; a
    ''' negative index, which is not a data row, shows the view's RowCount instead, e.g. "5." for
    ''' five rows.
    ''' </summary>
    Private Sub GridView1_CustomColumnDisplayText(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        Select Case e.Column.Name
            Case "ROW_NO"
                If e.ListSourceRowIndex >= 0 Then
                    e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
                Else
                    e.DisplayText = GridView1.RowCount.ToString & "."
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Same numbering rule as GridView1, for column ROW_NO2 of grid 2.
    ''' </summary>
    Private Sub GridView2_CustomColumnDisplayText(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView2.CustomColumnDisplayText
        Select Case e.Column.Name
            Case "ROW_NO2"
                If e.ListSourceRowIndex >= 0 Then
                    e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
                Else
                    e.DisplayText = GridView2.RowCount.ToString & "."
                End If
        End Select
    End Sub

    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtGD.Text = ""
    End Sub

    ''' <summary>
    ''' The delete button inside grid 1's rows takes the same confirmed path as the Delete key.
    ''' </summary>
    Private Sub repDelete_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repDelete.ButtonClick
        DeleteGrid()
    End Sub

    ''' <summary>
    ''' Removes the focused warehouse from MLOGIN_GD for the user in txtUserID after a Yes/No
    ''' confirmation.
    ''' </summary>
    Private Sub DeleteGrid()
        Try
            ' Deletes are allowed only while cmdSimpan is enabled; otherwise the call returns
            ' silently, without even asking.
            If cmdSimpan.Enabled = False Then
                Exit Sub
            End If
            If MsgBox("Anda yakin ingin menghapus data di atas?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian") = MsgBoxResult.Yes Then
                ' The key is taken from the focused row. Any error, including having no focused
                ' row, ends the delete with a message and without a refresh.
                CELLULAR.sSQL = "DELETE FROM MLOGIN_GD WHERE UID='" & EscapeSql(txtUserID.Text) & "' AND GD='" & EscapeSql(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString) & "' "
                CELLULAR.ExecuteSQL(CELLULAR.sSQL)
                ' Reloads grid 1 so the removed row disappears; this runs only when the DELETE
                ' call returns without throwing.
                RefreshGrid()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Perhatian")
        End Try
    End Sub

    ''' <summary>
    ''' The delete button inside grid 3's rows.
    ''' </summary>
    Private Sub repDelete3_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repDelete3.ButtonClick
        DeleteGrid3()
    End Sub

    ''' <summary>
    ''' Same flow as DeleteGrid, but for MLOGIN_GD_LR and grid 3.
    ''' </summary>
    Private Sub DeleteGrid3()
        Try
            If cmdSimpan.Enabled = False Then
                Exit Sub
            End If
            If MsgBox("Anda yakin ingin menghapus data di atas?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian") = MsgBoxResult.Yes Then
                CELLULAR.sSQL = "DELETE FROM MLOGIN_GD_LR WHERE UID='" & EscapeSql(txtUserID.Text) & "' AND GD='" & EscapeSql(GridView3.GetRowCellValue(GridView3.FocusedRowHandle, "GD").ToString) & "' "
                CELLULAR.ExecuteSQL(CELLULAR.sSQL)
                RefreshGrid3()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Perhatian")
            ' Unlike DeleteGrid and DeleteGrid2, a failure here still reloads grid 3 after the
            ' message.
            RefreshGrid3()
        End Try
    End Sub

    ''' <summary>
    ''' The Delete key on grid 1 runs the same confirmed delete as the row button.
    ''' </summary>
    Private Sub GridView1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyDown
        If e.KeyCode = Keys.Delete Then
            DeleteGrid()
        End If
    End Sub

    ''' <summary>
    ''' Looks up the payment type name in MTIPEBAYAR on each code change; SimpleButton1_Click_1
    ''' stores that name with the code.
    ''' </summary>
    Private Sub txtTipeBayar_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTipeBayar.EditValueChanged
        txtNamaTipeBayar.Text = CELLULAR.GetFieldValue("MTIPEBAYAR", "KODE='" & EscapeSql(txtTipeBayar.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' This query has two columns, so the picked code is sValues(1), not index 2 as in the
    ''' warehouse prompts.
    ''' </summary>
    Private Sub txtTipeBayar_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtTipeBayar.ButtonClick
        Dim b As Boolean
        b = ShowPrompt("Prompt Tipe Bayar",
                       "SELECT NAMA,KODE FROM MTIPEBAYAR",
                       "MTIPEBAYAR",
                       {"Nama", "Kode"},
                       False,
                       {},
                       {300, 100},
                       {True, True},
                       ModulGlobal.enumMaster.BUKAN_MASTER,
                       ModuleProject.eJTrans.Master,
                       "",
                       "")
        If b Then
            txtTipeBayar.Text = sValues(1)
        End If
    End Sub

    Private Sub txtTipeBayar_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTipeBayar.KeyDown
        Dim b As Boolean
        ' Enter opens the pick list only when the code is empty or not found in MTIPEBAYAR, so a
        ' valid typed code is kept as it is.
        If e.KeyCode = Keys.Enter Then
            ' VB's Or evaluates both sides, so the MTIPEBAYAR lookup runs even when the box is
            ' empty.
            If txtTipeBayar.Text = "" Or Not CELLULAR.bValidFieldValue("MTIPEBAYAR", "KODE='" & EscapeSql(txtTipeBayar.Text) & "'") Then
                b = ShowPrompt("Prompt Tipe Bayar",
                               "SELECT NAMA,KODE FROM MTIPEBAYAR",
                               "MTIPEBAYAR",
                               {"Nama", "Kode"},
                               False,
                               {},
                               {300, 100},
                               {True, True},
                               ModulGlobal.enumMaster.BUKAN_MASTER,
                               ModuleProject.eJTrans.Master,
                               "",
                               "")
                If b Then
                    txtTipeBayar.Text = sValues(1)
                End If
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            b = ShowPrompt("Prompt Tipe Bayar",
                                       "SELECT NAMA,KODE FROM MTIPEBAYAR",
                                       "MTIPEBAYAR",
                                       {"Nama", "Kode"},
                                       False,
                                       {},
                                       {300, 100},
                                       {True, True},
                                       ModulGlobal.enumMaster.BUKAN_MASTER,
                                       ModuleProject.eJTrans.Master,
                                       "",
                                       "")
            If b Then
                txtTipeBayar.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub repDelete2_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repDelete2.ButtonClick
        DeleteGrid2()
    End Sub

    ''' <summary>
    ''' Removes the focused payment type from MLOGIN_TIPEBAYAR, matching on UID and the KODE cell of
    ''' grid 2, after the same cmdSimpan check and confirmation as DeleteGrid.
    ''' </summary>
    Private Sub DeleteGrid2()
        Try
            If cmdSimpan.Enabled = False Then
                Exit Sub
            End If
            If MsgBox("Anda yakin ingin menghapus data di atas?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian") = MsgBoxResult.Yes Then
                CELLULAR.sSQL = "DELETE FROM MLOGIN_TIPEBAYAR WHERE UID='" & EscapeSql(txtUserID.Text) & "' AND KODE='" & EscapeSql(GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "KODE").ToString) & "' "
                CELLULAR.ExecuteSQL(CELLULAR.sSQL)
                RefreshGrid2()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Perhatian")
        End Try
    End Sub

    ''' <summary>
    ''' The Delete key on grid 2 runs the same confirmed delete as its row button.
    ''' </summary>
    Private Sub GridView2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView2.KeyDown
        If e.KeyCode = Keys.Delete Then
            DeleteGrid2()
        End If
    End Sub

    ''' <summary>
    ''' Adds the chosen payment type for the user; an empty code exits without reloading the grid.
    ''' </summary>
    Private Sub SimpleButton1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        If txtTipeBayar.Text = "" Then
            Exit Sub
        End If
        ' Duplicate check on (UID, KODE): an existing pair skips the insert and leaves the code in
        ' the box, but grid 2 is still reloaded.
        If Not CELLULAR.bValidFieldValue("MLOGIN_TIPEBAYAR", "UID='" & EscapeSql(txtUserID.Text) & "' AND KODE='" & EscapeSql(txtTipeBayar.Text) & "'") Then
            ' NAMA comes from txtNamaTipeBayar, which the EditValueChanged lookup fills, not from
            ' the prompt row.
            CELLULAR.sSQL = "INSERT INTO MLOGIN_TIPEBAYAR(UID,KODE,NAMA) VALUES ('" & EscapeSql(txtUserID.Text) & "','" & EscapeSql(txtTipeBayar.Text) & "','" & EscapeSql(txtNamaTipeBayar.Text) & "')" & vbCrLf
            CELLULAR.ExecuteSQL(CELLULAR.sSQL)
            txtTipeBayar.Text = ""
        End If
        RefreshGrid2()
    End Sub

    Private Sub txtLevel_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Marks every typed character as handled, so txtGD changes only through the pick list or from
    ''' code, never by typing.
    ''' </summary>
    Private Sub txtGD_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGD.KeyPress
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Adds a warehouse to MLOGIN_GD under the rule that SG, all warehouses, stands alone for a
    ''' user.
    ''' </summary>
    Private Sub SimpleButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton3.Click
        ' Once the user holds SG nothing more can be added, so the SG row must be deleted before
        ' single warehouses can be granted.
        If CELLULAR.bValidFieldValue("MLOGIN_GD", "UID='" & EscapeSql(txtUserID.Text) & "' AND GD='SG'") Then
            MsgBox("Tidak bisa simpan, karena sudah ada #SEMUA GUDANG#.", MsgBoxStyle.Information, "Validasi")
            Exit Sub
        End If

        ' Choosing SG first deletes all of the user's rows, then inserts the single SG row; e.g.
        ' rows A and B become one row (UID, 'SG', '#SEMUA GUDANG#'). txtGD is not cleared on this
        ' branch.
        If txtGD.Text = "SG" Then
            CELLULAR.ExecuteSQL("DELETE FROM MLOGIN_GD WHERE UID='" & EscapeSql(txtUserID.Text) & "'")
            CELLULAR.sSQL = "INSERT INTO MLOGIN_GD (UID,GD,NAMA) VALUES ("
            CELLULAR.sSQL += "'" & EscapeSql(txtUserID.Text) & "','SG','#SEMUA GUDANG#')" & vbCrLf
            CELLULAR.ExecuteSQL(CELLULAR.sSQL)
        Else
            ' An empty code exits before the refresh.
            If txtGD.Text = "" Then
                Exit Sub
            End If
            ' An existing (UID, GD) pair skips the insert and leaves the code in the box; txtGD is
            ' cleared only after the insert runs.
            If Not CELLULAR.bValidFieldValue("MLOGIN_GD", "UID='" & EscapeSql(txtUserID.Text) & "' AND GD='" & EscapeSql(txtGD.Text) & "'") Then
                CELLULAR.sSQL = "INSERT INTO MLOGIN_GD(UID,GD,NAMA) VALUES ('" & EscapeSql(txtUserID.Text) & "','" & EscapeSql(txtGD.Text) & "','" & EscapeSql(txtNamaGD.Text) & "')" & vbCrLf
                CELLULAR.ExecuteSQL(CELLULAR.sSQL)
                txtGD.Text = ""
            End If
        End If
        RefreshGrid()
    End Sub

    ''' <summary>
    ''' Same SG rules as SimpleButton3_Click, applied to MLOGIN_GD_LR with txtGD_LR, txtNamaGD_LR
    ''' and grid 3.
    ''' </summary>
    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        If CELLULAR.bValidFieldValue("MLOGIN_GD_LR", "UID='" & EscapeSql(txtUserID.Text) & "' AND GD='SG'") Then
            MsgBox("Tidak bisa simpan, karena sudah ada #SEMUA GUDANG#.", MsgBoxStyle.Information, "Validasi")
            Exit Sub
        End If

        If txtGD_LR.Text = "SG" Then
            CELLULAR.ExecuteSQL("DELETE FROM MLOGIN_GD_LR WHERE UID='" & EscapeSql(txtUserID.Text) & "'")
            CELLULAR.sSQL = "INSERT INTO MLOGIN_GD_LR (UID,GD,NAMA) VALUES ("
            CELLULAR.sSQL += "'" & EscapeSql(txtUserID.Text) & "','SG','#SEMUA GUDANG#')" & vbCrLf
            CELLULAR.ExecuteSQL(CELLULAR.sSQL)
        Else
            If txtGD_LR.Text = "" Then
                Exit Sub
            End If
            If Not CELLULAR.bValidFieldValue("MLOGIN_GD_LR", "UID='" & EscapeSql(txtUserID.Text) & "' AND GD='" & EscapeSql(txtGD_LR.Text) & "'") Then
                CELLULAR.sSQL = "INSERT INTO MLOGIN_GD_LR(UID,GD,NAMA) VALUES ('" & EscapeSql(txtUserID.Text) & "','" & EscapeSql(txtGD_LR.Text) & "','" & EscapeSql(txtNamaGD_LR.Text) & "')" & vbCrLf
                CELLULAR.ExecuteSQL(CELLULAR.sSQL)
                txtGD_LR.Text = ""
            End If
        End If
        RefreshGrid3()
    End Sub

    ''' <summary>
    ''' Keeps txtNamaGD_LR in step with txtGD_LR; SimpleButton2_Click stores it as NAMA.
    ''' </summary>
    Private Sub txtGD_LR_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGD_LR.EditValueChanged
        txtNamaGD_LR.Text = CELLULAR.GetFieldValue("MGUDANG", "KODE='" & EscapeSql(txtGD_LR.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Same pick list as txtGD_ButtonClick, writing the picked KODE (sValues(2)) into txtGD_LR.
    ''' </summary>
    Private Sub txtGD_LR_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD_LR.ButtonClick
        Dim b As Boolean
        CELLULAR.sSQL = "SELECT '#SEMUA GUDANG#' AS NAMA,'-' AS AL1,'SG' AS KODE " & vbCrLf
        CELLULAR.sSQL += "UNION ALL " & vbCrLf
        CELLULAR.sSQL += "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' " & vbCrLf
        b = ShowPrompt("Prompt Gudang",
                       CELLULAR.sSQL,
                       "MGUDANG",
                       {"Nama", "Alamat", "Kode"},
                       True,
                       {"KODE"},
                       {250, 230, 100},
                       {True, True, True},
                       ModulGlobal.enumMaster.BUKAN_MASTER,
                       ModuleProject.eJTrans.Master,
                       "",
                       "")
        If b Then
            txtGD_LR.Text = sValues(2)
        End If
    End Sub

    ''' <summary>
    ''' F1 variant of txtGD_LR_ButtonClick, with the same query and index.
    ''' </summary>
    Private Sub txtGD_LR_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGD_LR.KeyDown
        Dim b As Boolean
        If e.KeyCode = Keys.F1 Then
            CELLULAR.sSQL = "SELECT '#SEMUA GUDANG#' AS NAMA,'-' AS AL1,'SG' AS KODE " & vbCrLf
            CELLULAR.sSQL += "UNION ALL " & vbCrLf
            CELLULAR.sSQL += "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' " & vbCrLf
            b = ShowPrompt("Prompt Gudang",
                           CELLULAR.sSQL,
                           "MGUDANG",
                           {"Nama", "Alamat", "Kode"},
                           True,
                           {"KODE"},
                           {250, 230, 100},
                           {True, True, True},
                           ModulGlobal.enumMaster.BUKAN_MASTER,
                           ModuleProject.eJTrans.Master,
                           "",
                           "")
            If b Then
                txtGD_LR.Text = sValues(2)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Row numbering for column ROW_NO3 of grid 3, with the same rule as grid 1.
    ''' </summary>
    Private Sub GridView3_CustomColumnDisplayText(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView3.CustomColumnDisplayText
        Select Case e.Column.Name
            Case "ROW_NO3"
                If e.ListSourceRowIndex >= 0 Then
                    e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
                Else
                    e.DisplayText = GridView3.RowCount.ToString & "."
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Escapes a value with MySqlHelper.EscapeString so it can sit inside the single-quoted
    ''' literals built in this class; callers still add the surrounding quotes themselves.
    ''' </summary>
    Private Shared Function EscapeSql(ByVal value As String) As String
        Return MySqlHelper.EscapeString(value)
    End Function

    Private Sub cboPopUp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
