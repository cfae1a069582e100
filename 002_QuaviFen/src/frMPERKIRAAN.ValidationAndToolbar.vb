' Runs the chart-of-accounts master form's checks and toolbar: the add, edit, delete, save,
' lookup, print and exit buttons, plus keyboard shortcuts that press them. DataIsValid checks the
' code, description and level. For levels 2 to 6 it also requires every parent-level code to be
' filled and to exist in MPERKIRAAN. It then writes the account's own code into the slot for its
' level and blanks the deeper slots. The buttons share the bEdit flag and the setTombol mode
' switch, and the add, edit, delete and print buttons first pass a cekPermission check for
' "GL-M1". Escape either closes the form or, in the middle of an entry, resets it to browse mode
' with ClearForm.
Imports BELREVEX.CELLULAR
Partial Public Class frMPERKIRAAN
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns True only when every check passes. Each failure shows a message, moves focus to the
    ''' field at fault and exits at once, so the user sees only the first problem. As a side effect
    ''' it rewrites the txtLevel1 to txtLevel6 boxes to match the chosen level.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            If txtKode.Text = "" Then
                MsgBox("Kode tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtKode.Focus()
                DataIsValid = False
                Exit Function
            End If

            ' The duplicate-code check runs only when adding (bEdit False). When editing, the code
            ' is locked read-only, so it already belongs to the row being changed.
            If bEdit = False Then
                ' A True result from bValidFieldValue for this condition is treated as the code
                ' already existing in MPERKIRAAN.
                If bValidFieldValue("MPERKIRAAN", "KODE='" + SqlText(txtKode.Text) + "'") = True Then
                    MsgBox("Kode sudah ada.", MsgBoxStyle.Information, "Pesan")
                    txtKode.Focus()
                    DataIsValid = False
                    Exit Function
                End If
            End If

            If txtKet.Text = "" Then
                MsgBox("Keterangan tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtKet.Focus()
                DataIsValid = False
                Exit Function
            End If

            If cboLevel.Text = "" Then
                MsgBox("Level tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                cboLevel.Focus()
                DataIsValid = False
                Exit Function
            End If

            ' The zero-based combo index is turned into a level number from "1" to "6". An index
            ' of -1 gives "0", which matches no case, so no level slot is touched. Example:
            ' SelectedIndex 2 selects Case "3". Level 1 and 2 must name existing codes, then
            ' txtLevel3 receives txtKode and levels 4 to 6 are cleared.
            Select Case (cboLevel.SelectedIndex + 1).ToString
                Case "1"
                    ' A top-level account is its own level-1 parent, so every deeper slot is
                    ' emptied.
                    txtLevel1.Text = txtKode.Text
                    txtLevel2.Text = ""
                    txtLevel3.Text = ""
                    txtLevel4.Text = ""
                    txtLevel5.Text = ""
                    txtLevel6.Text = ""

                Case "2"
                    If txtLevel1.Text = "" Then
                        MsgBox("Level 1 tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                        txtLevel1.Focus()
                        DataIsValid = False
                        Exit Function
                    End If

                    ' The parent code must exist as a KODE in MPERKIRAAN. Here a False result from
                    ' bValidFieldValue means no matching row.
                    If bValidFieldValue("MPERKIRAAN", "KODE='" + SqlText(txtLevel1.Text) + "'") = False Then
                        MsgBox("Invalid Account Jurnal Level 1", MsgBoxStyle.Information, "Pesan")
                        txtLevel1.Focus()
                        DataIsValid = False
                        Exit Function
                    End If
                    ' The new code fills the slot for its own level, and the slots below it are
                    ' cleared so values left from an earlier record do not stay behind.
                    txtLevel2.Text = txtKode.Text
                    txtLevel3.Text = ""
                    txtLevel4.Text = ""
                    txtLevel5.Text = ""
                    txtLevel6.Text = ""

                Case "3"
                    If txtLevel1.Text = "" Then
                        MsgBox("Level 1 tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                        txtLevel1.Focus()
                        DataIsValid = False
                        Exit Function
                    End If

                    If bValidFieldValue("MPERKIRAAN", "KODE='" + SqlText(txtLevel1.Text) + "'") = False Then
                        MsgBox("Invalid Account Jurnal Level 1", MsgBoxStyle.Information, "Pesan")
                        txtLevel1.Focus()
                        DataIsValid = False
                        Exit Function
                    End If


                    ' From level 3 down, each ancestor slot is checked in order, first for being
                    ' empty and then for existing. The first missing ancestor stops validation.
                    If txtLevel2.Text = "" Then
                        MsgBox("Level 2 tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                        txtLevel2.Focus()
                        DataIsValid = False
                        Exit Function
                    End If
                    If bValidFieldValue("MPERKIRAAN", "KODE='" + SqlText(txtLevel2.Text) + "'") = False Then
                        MsgBox("Invalid Account Jurnal Level 2", MsgBoxStyle.Information, "Pesan")
                        txtLevel2.Focus()
                        DataIsValid = False
                        Exit Function
                    End If

                    txtLevel3.Text = txtKode.Text
                    txtLevel4.Text = ""
                    txtLevel5.Text = ""
                    txtLevel6.Text = ""

                Case "4"
                    If txtLevel1.Text = "" Then
                        MsgBox("Level 1 tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                        txtLevel1.Focus()
                        DataIsValid = False
                        Exit Function
                    End If

                    If bValidFieldValue("MPERKIRAAN", "KODE='" + SqlText(txtLevel1.Text) + "'") = False Then
                        MsgBox("Invalid Account Jurnal Level 1", MsgBoxStyle.Information, "Pesan")
                        txtLevel1.Focus()
                        DataIsValid = False
                        Exit Function
                    End If


                    If txtLevel2.Text = "" Then
                        MsgBox("Level 2 tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                        txtLevel2.Focus()
                        DataIsValid = False
                        Exit Function
                    End If
                    If bValidFieldValue("MPERKIRAAN", "KODE='" + SqlText(txtLevel2.Text) + "'") = False Then
                        MsgBox("Invalid Account Jurnal Level 2", MsgBoxStyle.Information, "Pesan")
                        txtLevel2.Focus()
                        DataIsValid = False
                        Exit Function
                    End If

                    If txtLevel3.Text = "" Then
                        MsgBox("Level 3 tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                        txtLevel3.Focus()
                        DataIsValid = False
                        Exit Function
                    End If
                    If bValidFieldValue("MPERKIRAAN", "KODE='" + SqlText(txtLevel3.Text) + "'") = False Then
                        MsgBox("Invalid Account Jurnal Level 3", MsgBoxStyle.Information, "Pesan")
                        txtLevel3.Focus()
                        DataIsValid = False
                        Exit Function
                    End If

                    ' At level 4 the three ancestors have passed, so the code goes into slot 4 and
                    ' only slots 5 and 6 are cleared.
                    txtLevel4.Text = txtKode.Text
                    txtLevel5.Text = ""
                    txtLevel6.Text = ""

                Case "5"
                    If txtLevel1.Text = "" Then
                        MsgBox("Level 1 tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                        txtLevel1.Focus()
                        DataIsValid = False
                        Exit Function
                    End If

                    If bValidFieldValue("MPERKIRAAN", "KODE='" + SqlText(txtLevel1.Text) + "'") = False Then
                        MsgBox("Invalid Account Jurnal Level 1", MsgBoxStyle.Information, "Pesan")
                        txtLevel1.Focus()
                        DataIsValid = False
                        Exit Function
                    End If


                    If txtLevel2.Text = "" Then
                        MsgBox("Level 2 tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                        txtLevel2.Focus()
                        DataIsValid = False
                        Exit Function
                    End If
                    If bValidFieldValue("MPERKIRAAN", "KODE='" + SqlText(txtLevel2.Text) + "'") = False Then
                        MsgBox("Invalid Account Jurnal Level 2", MsgBoxStyle.Information, "Pesan")
                        txtLevel2.Focus()
                        DataIsValid = False
                        Exit Function
                    End If


                    If txtLevel3.Text = "" Then
                        MsgBox("Level 3 tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                        txtLevel3.Focus()
                        DataIsValid = False
                        Exit Function
                    End If
                    If bValidFieldValue("MPERKIRAAN", "KODE='" + SqlText(txtLevel3.Text) + "'") = False Then
                        MsgBox("Invalid Account Jurnal Level 3", MsgBoxStyle.Information, "Pesan")
                        txtLevel3.Focus()
                        DataIsValid = False
                        Exit Function
                    End If

                    If txtLevel4.Text = "" Then
                        MsgBox("Level 4 tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                        txtLevel4.Focus()
                        DataIsValid = False
                        Exit Function
                    End If
                    If bValidFieldValue("MPERKIRAAN", "KODE='" + SqlText(txtLevel4.Text) + "'") = False Then
                        MsgBox("Invalid Account Jurnal Level 4", MsgBoxStyle.Information, "Pesan")
                        txtLevel4.Focus()
                        DataIsValid = False
                        Exit Function
                    End If

                    ' Level 5 keeps slots 1 to 4 as checked ancestors, stores its code in slot 5
                    ' and clears slot 6.
                    txtLevel5.Text = txtKode.Text
                    txtLevel6.Text = ""

                Case "6"
                    If txtLevel1.Text = "" Then
                        MsgBox("Level 1 tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                        txtLevel1.Focus()
                        DataIsValid = False
                        Exit Function
                    End If

                    If bValidFieldValue("MPERKIRAAN", "KODE='" + SqlText(txtLevel1.Text) + "'") = False Then
                        MsgBox("Invalid Account Jurnal Level 1", MsgBoxStyle.Information, "Pesan")
                        txtLevel1.Focus()
                        DataIsValid = False
                        Exit Function
                    End If

                    If txtLevel2.Text = "" Then
                        MsgBox("Level 2 tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                        txtLevel2.Focus()
                        DataIsValid = False
                        Exit Function
                    End If
                    If bValidFieldValue("MPERKIRAAN", "KODE='" + SqlText(txtLevel2.Text) + "'") = False Then
                        MsgBox("Invalid Account Jurnal Level 2", MsgBoxStyle.Information, "Pesan")
                        txtLevel2.Focus()
                        DataIsValid = False
                        Exit Function
                    End If

                    If txtLevel3.Text = "" Then
                        MsgBox("Level 3 tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                        txtLevel3.Focus()
                        DataIsValid = False
                        Exit Function
                    End If
                    If bValidFieldValue("MPERKIRAAN", "KODE='" + SqlText(txtLevel3.Text) + "'") = False Then
                        MsgBox("Invalid Account Jurnal Level 3", MsgBoxStyle.Information, "Pesan")
                        txtLevel3.Focus()
                        DataIsValid = False
                        Exit Function
                    End If

                    If txtLevel4.Text = "" Then
                        MsgBox("Level 4 tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                        txtLevel4.Focus()
                        DataIsValid = False
                        Exit Function
                    End If
                    If bValidFieldValue("MPERKIRAAN", "KODE='" + SqlText(txtLevel4.Text) + "'") = False Then
                        MsgBox("Invalid Account Jurnal Level 4", MsgBoxStyle.Information, "Pesan")
                        txtLevel4.Focus()
                        DataIsValid = False
                        Exit Function
                    End If

                    If txtLevel5.Text = "" Then
                        MsgBox("Level 5 tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                        txtLevel5.Focus()
                        DataIsValid = False
                        Exit Function
                    End If
                    If bValidFieldValue("MPERKIRAAN", "KODE='" + SqlText(txtLevel5.Text) + "'") = False Then
                        MsgBox("Invalid Account Jurnal Level 5", MsgBoxStyle.Information, "Pesan")
                        txtLevel5.Focus()
                        DataIsValid = False
                        Exit Function
                    End If

                    ' Level 6 is the deepest level, so nothing below it needs clearing.
                    txtLevel6.Text = txtKode.Text

            End Select

            ' Reached only when no check exited early and no exception was thrown.
            DataIsValid = True
        Catch ex As Exception
            ' On an exception the result is never assigned, so the function returns the Boolean
            ' default of False.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Function

    ''' <summary>
    ''' Starts a new entry. It needs add permission, switches the toolbar out of browse mode, and
    ''' disables edit and delete so the shown record cannot be changed mid-entry.
    ''' </summary>
    Private Sub cmdTambah_Click(sender As System.Object, e As System.EventArgs) Handles cmdTambah.Click
        If cekPermission(ModulGlobal.iLevelUser, "GL-M1", eTipeProses.eTambah, "") = False Then Exit Sub
        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False

        ' Marks the entry as new, so DataIsValid runs the duplicate-code check.
        bEdit = False

        txtKode.Text = ""
        txtKet.Text = ""
        ' Moves the level selection one step past the level of the record currently shown.
        ' Example: index 1 (level 2) becomes index 2 (level 3).
        cboLevel.SelectedIndex = cboLevel.SelectedIndex + 1

        txtKode.Focus()
    End Sub

    Private Sub cmdKeluar_Click(sender As System.Object, e As System.EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Enters edit mode for the loaded record. The code is made read-only because the duplicate
    ''' check and the DELETE both look rows up by it, so only the description is opened for change.
    ''' </summary>
    Private Sub cmdUbah_Click(sender As System.Object, e As System.EventArgs) Handles cmdUbah.Click
        If cekPermission(ModulGlobal.iLevelUser, "GL-M1", eTipeProses.eUbah, "") = False Then Exit Sub
        setTombol(False)
        cmdUbah.Enabled = False
        txtKode.Properties.ReadOnly = True
        txtKet.Properties.ReadOnly = False
        txtKet.Focus()
    End Sub

    ''' <summary>
    ''' Saving is handed to SimpanData.
    ''' </summary>
    Private Sub cmdSimpan_Click(sender As System.Object, e As System.EventArgs) Handles cmdSimpan.Click
        SimpanData()
    End Sub

    ''' <summary>
    ''' Opens a lookup over every account. The CASE puts three more leading spaces in front of KET
    ''' for each level past 1 (level 3 gets six spaces), so the list reads as an indented tree. The
    ''' flag columns are turned into labels: '0' in TIPE gives an empty string, and any other value
    ''' gives 'Detail', 'Laba/Rugi', 'Kredit' or 'Tidak'. The seven captions, widths and booleans
    ''' line up with the seven selected columns.
    ''' </summary>
    Private Sub cmdTabel_Click(sender As System.Object, e As System.EventArgs) Handles cmdTabel.Click
        If ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET " & _
            "WHEN I_LEVEL=2 THEN CONCAT('   ',KET) " & _
            "WHEN I_LEVEL=3 THEN CONCAT('      ',KET) " & _
            "WHEN I_LEVEL=4 THEN CONCAT('         ',KET) " & _
            "WHEN I_LEVEL=5 THEN CONCAT('            ',KET) " & _
            "WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET," & _
            "KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE," & _
            "CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN," & _
            "CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL," & _
            "CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN " & _
            "FROM MPERKIRAAN ", _
          "MPERKIRAAN", _
          New String() {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, _
          New String() {"KODE"}, _
          New Integer() {390, 100, 40, 70, 70, 80, 90}, _
          New Boolean() {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            ' The value at index 1 of sValues is passed to RefreshData. In the query's column
            ' order, position 1 is KODE.
            RefreshData(sValues(1))
            cmdTambah.Enabled = True
            cmdTambah.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Needs delete permission and an explicit Yes. It then removes the row whose KODE equals the
    ''' code box and returns the form to browse mode with cleared fields.
    ''' </summary>
    Private Sub cmdHapus_Click(sender As System.Object, e As System.EventArgs) Handles cmdHapus.Click
        If cekPermission(ModulGlobal.iLevelUser, "GL-M1", eTipeProses.eHapus, "") = False Then Exit Sub
        If MsgBox("Anda yakin ingin menghapus data di atas?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian") = MsgBoxResult.Yes Then
            ' The code is passed through SqlText before it is placed inside the quoted literal of
            ' the DELETE statement.
            sSQL = "DELETE FROM MPERKIRAAN WHERE KODE='" + SqlText(txtKode.Text) + "'"
            ExecuteSQL(sSQL)

            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Needs print permission before it opens the MPERKIRAAN.repx report from the Report folder
    ''' under the application's startup path.
    ''' </summary>
    Private Sub cmdCetak_Click(sender As System.Object, e As System.EventArgs) Handles cmdCetak.Click
        If cekPermission(ModulGlobal.iLevelUser, "GL-M1", eTipeProses.eCetak, "") = False Then Exit Sub
        Dim SearchValues1(), SearchValues2() As String
        ' ReDim to -1 makes zero-length arrays, so the report gets empty search-value lists rather
        ' than Nothing.
        ReDim SearchValues1(-1)

        ReDim SearchValues2(-1)
        ShowReportRibbon(Application.StartupPath & "\Report\MPERKIRAAN.repx", "", SearchValues1, SearchValues2, "Print Master Gudang", False, True, "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub frMPERKIRAAN_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        cmdTambah.Focus()
    End Sub

    ''' <summary>
    ''' The keys mirror the toolbar. F4 adds, F5 edits, F6 deletes, F7 opens the lookup, F8 prints
    ''' and F12 saves. Each key fires only while its button is enabled, so the mode and permission
    ''' checks behind the click still apply. Enter does nothing here.
    ''' </summary>
    Private Sub frMPERKIRAAN_KeyDown1(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
        ElseIf e.KeyCode = Keys.Escape Then
            ' An enabled add button means the form is in browse mode, so Escape closes it.
            ' Otherwise Escape cancels the entry under way and goes back to browse mode.
            If cmdTambah.Enabled = True Then
                Me.Close()
            Else
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
            End If
        ElseIf e.KeyCode = Keys.F4 Then
            If cmdTambah.Enabled = True Then cmdTambah.PerformClick()
        ElseIf e.KeyCode = Keys.F5 Then
            If cmdUbah.Enabled = True Then cmdUbah.PerformClick()
        ElseIf e.KeyCode = Keys.F6 Then
            If cmdHapus.Enabled = True Then cmdHapus.PerformClick()
        ElseIf e.KeyCode = Keys.F7 Then
            If cmdTabel.Enabled = True Then cmdTabel.PerformClick()
        ElseIf e.KeyCode = Keys.F8 Then
            If cmdCetak.Enabled = True Then cmdCetak.PerformClick()
        ElseIf e.KeyCode = Keys.F12 Then
            If cmdSimpan.Enabled = True Then cmdSimpan.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' On load the toolbar icons are set and setTombol(True) starts the form in browse mode.
    ''' </summary>
    Private Sub frMPERKIRAAN_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cmdTambah.Focus()
        SetIconToolbar()
        setTombol(True)
    End Sub

End Class
