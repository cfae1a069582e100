' Maintains records of the MKARYAWAN table, keyed by KODE, through a single-record form. A record
' is loaded through the cmdTabel prompt, or a new one is started with an auto-numbered KODE;
' SimpanData then writes it as an INSERT or an UPDATE. The bEdit field links these steps:
' RefreshData sets it and cmdTambah clears it, and SimpanData and DataIsValid read it to choose
' between insert and update. setTombol switches the form between browse mode and entry mode, and
' every save, delete or cancel ends with setTombol(True) and ClearForm. The SQL text goes through
' the shared sSQL variable to GetDataSet and ExecuteSQL.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Controls
Public Class frMKARYAWAN
  ''' <summary>
  ''' Decides what the next save does. False means INSERT plus a check that KODE is unique, and True
  ''' means UPDATE by KODE. RefreshData sets it to True only when a row is found, while cmdTambah
  ''' and a successful update set it back to False.
  ''' </summary>
  Dim bEdit As Boolean = False

  ''' <summary>
  ''' Doubles each backslash and each single quote so the value can sit inside a single-quoted SQL
  ''' literal, so O'K\1 becomes O''K\\1. Nothing becomes an empty string, so the concatenation never
  ''' throws.
  ''' </summary>
  Private Function EscSql(ByVal sValue As String) As String
    If sValue Is Nothing Then Return ""
    Return sValue.Replace("\", "\\").Replace("'", "''")
  End Function

  Private Sub SetIconToolbar()
    Me.cmdTambah.ImageList = frmUtama.ToolbarImageList2 : Me.cmdTambah.ImageIndex = 1
    Me.cmdUbah.ImageList = frmUtama.ToolbarImageList2 : Me.cmdUbah.ImageIndex = 2
    Me.cmdHapus.ImageList = frmUtama.ToolbarImageList2 : Me.cmdHapus.ImageIndex = 3
    Me.cmdTabel.ImageList = frmUtama.ToolbarImageList2 : Me.cmdTabel.ImageIndex = 4
    Me.cmdSimpan.ImageList = frmUtama.ToolbarImageList2 : Me.cmdSimpan.ImageIndex = 6
    Me.cmdKeluar.ImageList = frmUtama.ToolbarImageList2 : Me.cmdKeluar.ImageIndex = 7
  End Sub

  ''' <summary>
  ''' True gives browse mode: only Tambah is enabled and the editors are read-only. False gives
  ''' entry mode: Ubah, Hapus and Simpan are enabled and the editors are writable. Callers then
  ''' switch off single buttons that their mode does not allow. Tabel and Keluar are never touched
  ''' here.
  ''' </summary>
  Private Sub setTombol(ByVal bCheck As Boolean)
    Me.cmdTambah.Enabled = bCheck
    Me.cmdUbah.Enabled = Not bCheck
    Me.cmdHapus.Enabled = Not bCheck
    Me.cmdSimpan.Enabled = Not bCheck
    ' The argument is inverted because LockedControl(True) makes the editors writable.
    LockedControl(Not bCheck)
  End Sub

  ''' <summary>
  ''' Only clears the record editors. txtToko, txtNamaToko and bEdit keep their values.
  ''' </summary>
  Private Sub ClearForm()
    Me.txtKode.Text = ""
    Me.txtNama.Text = ""
    Me.txtAL1.Text = ""
    Me.txtAL2.Text = ""
    Me.txtHP.Text = ""
    Me.txtTelp.Text = ""
    Me.dtTglMasuk.Text = ""
    Me.txtMasaKerja.Text = ""
    Me.dtTglKeluar.Text = ""
    Me.txtKet1.Text = ""
    Me.txtKet2.Text = ""
    Me.txtKet3.Text = ""

    Me.cmdTambah.Focus()
  End Sub

  ''' <summary>
  ''' Contrary to the name, True sets ReadOnly to False, so the fields become editable. txtMasaKerja
  ''' is not listed, so its state never changes here.
  ''' </summary>
  Private Sub LockedControl(ByVal bLocked As Boolean)
    Me.txtKode.Properties.ReadOnly = Not bLocked
    Me.txtNama.Properties.ReadOnly = Not bLocked
    Me.txtAL1.Properties.ReadOnly = Not bLocked
    Me.txtAL2.Properties.ReadOnly = Not bLocked
    Me.txtTelp.Properties.ReadOnly = Not bLocked
    Me.txtHP.Properties.ReadOnly = Not bLocked
    Me.dtTglMasuk.Properties.ReadOnly = Not bLocked
    Me.dtTglKeluar.Properties.ReadOnly = Not bLocked
    Me.txtKet1.Properties.ReadOnly = Not bLocked
    Me.txtKet2.Properties.ReadOnly = Not bLocked
    Me.txtKet3.Properties.ReadOnly = Not bLocked
  End Sub

  ''' <summary>
  ''' Fills the form from the row whose KODE equals sKey. If no row matches, the form is cleared,
  ''' and bEdit and the buttons keep whatever state they had before.
  ''' </summary>
  Private Sub RefreshData(ByVal sKey As String)
    Dim DS As New DataSet

    Try
      sSQL = "SELECT * FROM MKARYAWAN WHERE KODE='" & EscSql(sKey) & "'"
      DS = GetDataSet("MKARYAWAN", sSQL)

      If DS.Tables("MKARYAWAN").Rows.Count > 0 Then
        Me.txtKode.Text = DS.Tables("MKARYAWAN").Rows(0).Item("KODE").ToString
        Me.txtNama.Text = DS.Tables("MKARYAWAN").Rows(0).Item("NAMA").ToString
        Me.txtAL1.Text = DS.Tables("MKARYAWAN").Rows(0).Item("AL1").ToString
        Me.txtAL2.Text = DS.Tables("MKARYAWAN").Rows(0).Item("AL2").ToString
        Me.txtTelp.Text = DS.Tables("MKARYAWAN").Rows(0).Item("TELP").ToString
        ' CDate throws on a NULL start date. The catch then shows the error, and the later fields and
        ' bEdit stay unset. A NULL exit date leaves the exit date empty.
        Me.dtTglMasuk.Text = CDate(DS.Tables("MKARYAWAN").Rows(0).Item("TGL_MASUK"))
        If IsDBNull(DS.Tables("MKARYAWAN").Rows(0).Item("TGL_KELUAR")) Then
          Me.dtTglKeluar.Text = ""
        Else
          Me.dtTglKeluar.Text = CDate(DS.Tables("MKARYAWAN").Rows(0).Item("TGL_KELUAR"))
        End If
        Me.txtKet1.Text = DS.Tables("MKARYAWAN").Rows(0).Item("KET1").ToString
        Me.txtKet2.Text = DS.Tables("MKARYAWAN").Rows(0).Item("KET2").ToString
        Me.txtKet3.Text = DS.Tables("MKARYAWAN").Rows(0).Item("KET3").ToString

        ' The editors stay read-only after loading, because only Ubah makes them writable.
        Me.cmdUbah.Enabled = True
        Me.cmdHapus.Enabled = True
        Me.bEdit = True
        ' KODE is the WHERE key of the UPDATE, so it must not change for a loaded record.
        Me.txtKode.Properties.ReadOnly = True
      Else
        Call ClearForm()
      End If
    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
    End Try
  End Sub

  ''' <summary>
  ''' Runs validation, then an INSERT or UPDATE chosen by bEdit, then returns to browse mode. If
  ''' validation fails or an exception is shown, the form stays in entry mode with its input kept.
  ''' </summary>
  Private Sub SimpanData()
    Try
      If Not DataIsValid() Then Exit Sub

      If Not bEdit Then
        sSQL = "INSERT INTO MKARYAWAN(CABANG,KODE,NAMA,AL1,AL2,TELP,TGL_MASUK,TGL_KELUAR,KET1,KET2,KET3) VALUES("
        ' CABANG comes from txtToko when bAdaToko is set and from sToko otherwise. IIf evaluates
        ' both branches before choosing one. In the date format, the "/" is replaced by the
        ' current culture's date separator.
        sSQL = sSQL & "'" & EscSql(CStr(IIf(bAdaToko, txtToko.Text, sToko))) & "','" & EscSql(Me.txtKode.Text) & "','" & EscSql(Me.txtNama.Text) & "','" & EscSql(Me.txtAL1.Text) & "','" & EscSql(Me.txtAL2.Text) & "'," &
                                  "'" & EscSql(Me.txtTelp.Text) & "','" & Me.dtTglMasuk.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "','" & Me.dtTglKeluar.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "'," &
                                  "'" & EscSql(Me.txtKet1.Text) & "','" & EscSql(Me.txtKet2.Text) & "','" & EscSql(Me.txtKet3.Text) & "')"
        ExecuteSQL(sSQL)
      Else
        ' CABANG and KODE are never changed here, because KODE only selects the row.
        sSQL = "UPDATE MKARYAWAN SET NAMA='" & EscSql(Me.txtNama.Text) & "',AL1='" & EscSql(Me.txtAL1.Text) & "',AL2='" & EscSql(Me.txtAL2.Text) & "'," &
                                      "TELP='" & EscSql(Me.txtTelp.Text) & "',TGL_MASUK='" & Me.dtTglMasuk.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',TGL_KELUAR='" & Me.dtTglKeluar.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "'," &
                                      "KET1='" & EscSql(Me.txtKet1.Text) & "',KET2='" & EscSql(Me.txtKet2.Text) & "',KET3='" & EscSql(Me.txtKet3.Text) & "'" &
                                      " WHERE KODE='" & EscSql(Me.txtKode.Text) & "'"
        ExecuteSQL(sSQL)
        bEdit = False
      End If

      Call setTombol(True)
      Call ClearForm()
    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
    End Try
  End Sub

  ''' <summary>
  ''' Checks three things in order: KODE is filled, KODE is unique (for new records only), and NAMA
  ''' is filled. The first failure shows a message, focuses the field at fault and returns False. An
  ''' exception also ends in False.
  ''' </summary>
  Private Function DataIsValid() As Boolean
    Try
      If Me.txtKode.Text = "" Then
        MsgBox("Kode tidak boleh kosong.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
        Me.txtKode.Focus()
        Return False
      End If
      If Me.bEdit = False Then
        ' A True result is treated as an existing KODE and blocks the insert. When editing, the
        ' check is skipped, because KODE is then the record's own key.
        If bValidFieldValue("MKARYAWAN", "KODE='" & EscSql(Me.txtKode.Text) & "'") Then
          MsgBox("Kode sudah ada.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
          Me.txtKode.Focus()
          Return False
        End If
      End If
      If Me.txtNama.Text = "" Then
        MsgBox("Nama tidak boleh kosong.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
        Me.txtNama.Focus()
        Return False
      End If

      Return True
    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
    End Try
    Return False
  End Function

  ''' <summary>
  ''' Enter moves focus along Kode, Nama, AL1, AL2, Telp, TglMasuk, TglKeluar and Ket1 to Ket3, and
  ''' Enter in Ket3 saves.
  ''' </summary>
  Private Sub txtKode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKode.KeyDown
    If e.KeyCode = Keys.Enter Then
      Me.txtNama.Focus()
    End If
  End Sub

  Private Sub txtNama_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNama.KeyDown
    If e.KeyCode = Keys.Enter Then
      Me.txtAL1.Focus()
    End If
  End Sub

  Private Sub txtAL1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAL1.KeyDown
    If e.KeyCode = Keys.Enter Then
      Me.txtAL2.Focus()
    End If
  End Sub

  Private Sub txtAL2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAL2.KeyDown
    If e.KeyCode = Keys.Enter Then
      Me.txtTelp.Focus()
    End If
  End Sub

  Private Sub txtTelp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTelp.KeyDown
    If e.KeyCode = Keys.Enter Then
      Me.dtTglMasuk.Focus()
    End If
  End Sub

  Private Sub dtTglMasuk_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTglMasuk.KeyDown
    If e.KeyCode = Keys.Enter Then
      Me.dtTglKeluar.Focus()
    End If
  End Sub

  Private Sub dtTglKeluar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTglKeluar.KeyDown
    If e.KeyCode = Keys.Enter Then
      Me.txtKet1.Focus()
    End If
  End Sub

  Private Sub txtKet1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKet1.KeyDown
    If e.KeyCode = Keys.Enter Then
      Me.txtKet2.Focus()
    End If
  End Sub

  Private Sub txtKet2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKet2.KeyDown
    If e.KeyCode = Keys.Enter Then
      Me.txtKet3.Focus()
    End If
  End Sub

  Private Sub txtKet3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKet3.KeyDown
    ' Saves only in entry mode, since cmdSimpan is enabled only there.
    If e.KeyCode = Keys.Enter AndAlso Me.cmdSimpan.Enabled Then
      Call SimpanData()
    End If
  End Sub

  Private Sub frMKARYAWAN_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    Me.cmdTambah.Focus()
  End Sub

  ''' <summary>
  ''' In browse mode, Escape closes the form. In entry mode, it drops the input without saving. F4
  ''' to F7 and F12 click their buttons only when those buttons are enabled, so each handler's
  ''' permission check still runs.
  ''' </summary>
  Private Sub frMKARYAWAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    If e.KeyCode = Keys.Escape Then
      If Me.cmdTambah.Enabled = True Then
        Me.Close()
        Exit Sub
      Else
        Call setTombol(True)
        Call ClearForm()
        Me.cmdTambah.Focus()
      End If
    ElseIf e.KeyCode = Keys.F4 Then
      If Me.cmdTambah.Enabled Then Me.cmdTambah.PerformClick()
    ElseIf e.KeyCode = Keys.F5 Then
      If Me.cmdUbah.Enabled Then Me.cmdUbah.PerformClick()
    ElseIf e.KeyCode = Keys.F6 Then
      If Me.cmdHapus.Enabled Then Me.cmdHapus.PerformClick()
    ElseIf e.KeyCode = Keys.F7 Then
      If Me.cmdTabel.Enabled Then Me.cmdTabel.PerformClick()
    ElseIf e.KeyCode = Keys.F12 Then
      If Me.cmdSimpan.Enabled Then Me.cmdSimpan.PerformClick()
    End If
  End Sub

  ''' <summary>
  ''' Starts in browse mode. The branch controls are shown only when bAdaToko is set.
  ''' </summary>
  Private Sub frMKARYAWAN_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Me.cmdTambah.Focus()
    Call SetIconToolbar()
    Call setTombol(True)

    Me.lblToko.Visible = False
    Me.txtToko.Visible = False
    Me.txtNamaToko.Visible = False
    Me.LabelControl23.Visible = False

    If bAdaToko Then
      Me.lblToko.Visible = True
      Me.txtToko.Visible = True
      Me.txtNamaToko.Visible = True
      Me.LabelControl23.Visible = True
    End If
  End Sub

  Private Sub frMKARYAWAN_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
  End Sub

  Private Sub cmdTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTambah.Click
    Dim DS As New DataSet

    ' Nothing changes unless the add permission is granted.
    If Not cekPermission(iLevelUser, "M15", eTipeProses.ADD, "") Then Exit Sub

    Call setTombol(False)
    ' setTombol(False) has just enabled these two buttons, but there is no stored record yet to
    ' edit or delete.
    Me.cmdUbah.Enabled = False
    Me.cmdHapus.Enabled = False
    Call ClearForm()

    Me.bEdit = False
    ' This fires dtTglMasuk_EditValueChanged, so txtMasaKerja starts at 0.
    Me.dtTglMasuk.DateTime = Now

    ' Takes the highest KODE made only of digits (with an optional leading minus), adds 1, and
    ' pads the result to three digits. For example, codes 007, 012 and A1 give 13, shown as 013.
    ' An empty table gives 0+1, shown as 001, and 1000 or more shows with no padding.
    DS = GetDataSet("MKARYAWAN", "SELECT IFNULL(MAX(CAST(KODE AS SIGNED)),0)+1 AS KODE FROM MKARYAWAN WHERE KODE REGEXP '^-?[0-9]+$'")
    Me.txtKode.Text = CInt(DS.Tables("MKARYAWAN").Rows(0).Item("KODE")).ToString("000")
    Me.txtKode.Focus()
  End Sub

  ''' <summary>
  ''' Does the same as cancelling with Escape in entry mode.
  ''' </summary>
  Private Sub cmdBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Call setTombol(True)
    Call ClearForm()
    Me.cmdTambah.Focus()
  End Sub

  Private Sub cmdKeluar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeluar.Click
    Me.Close()
  End Sub

  ''' <summary>
  ''' Reuses the bEdit=True set by RefreshData, so the next save is an UPDATE. setTombol(False)
  ''' enables Hapus again, so it stays available while editing.
  ''' </summary>
  Private Sub cmdUbah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUbah.Click
    If Not cekPermission(iLevelUser, "M15", eTipeProses.EDIT, "") Then Exit Sub

    Call setTombol(False)
    Me.cmdUbah.Enabled = False
    Me.txtKode.Properties.ReadOnly = True

    Me.txtNama.Focus()
  End Sub

  Private Sub cmdSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSimpan.Click
    Call SimpanData()
  End Sub

  ''' <summary>
  ''' On a selection, index 4 is KODE, the fifth column of the prompt query, and it is used to
  ''' reload the full record.
  ''' </summary>
  Private Sub cmdTabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTabel.Click
    If ShowPrompt("Prompt Karyawan", "SELECT NAMA,AL1,AL2,TELP,KODE FROM MKARYAWAN",
                  "MKARYAWAN", New String() {"Nama", "Alamat", "Alamat2", "Telpon", "Kode"}, False,
                  New String() {},
                  New Integer() {300, 200, 200, 75, 60},
                  New Boolean() {True, True, True, True, True},
                  enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then

      Call RefreshData(sValues(4)) : Me.cmdTambah.Focus()

    End If
  End Sub

  ''' <summary>
  ''' Deletes by the KODE currently shown, only after the Yes answer, and then returns to browse
  ''' mode.
  ''' </summary>
  Private Sub cmdHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHapus.Click
    If Not cekPermission(iLevelUser, "M15", eTipeProses.DELETE, "") Then Exit Sub

    If MsgBox("Anda yakin ingin menghapus data di atas?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
      sSQL = "DELETE FROM MKARYAWAN WHERE KODE='" & EscSql(Me.txtKode.Text) & "'"
      ExecuteSQL(sSQL)
      Call setTombol(True)
      Call ClearForm()
      Me.cmdTambah.Focus()
    End If
  End Sub

  Private Sub dtTglMasuk_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtTglMasuk.EditValueChanged
    ' DateDiff with Day counts the day boundaries crossed from the start date up to now. For
    ' example, a start date ten days ago gives 10, and the Long result is written as text.
    Me.txtMasaKerja.Text = DateDiff(DateInterval.Day, Me.dtTglMasuk.DateTime, Now)
  End Sub

 ''' <summary>
 ''' The picker lists the MCABANG rows together with the company row from MSystem. sValues(1) is the
 ''' second column, the code, and setting it fires txtToko_EditValueChanged, which fills in the
 ''' name.
 ''' </summary>
 Private Sub txtToko_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG " & _
                                   "UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", _
                  "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"},
                  New Integer() {200, 100, 200},
                  New Boolean() {True, True, True},
                  enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        ' The code sTokoPusat is looked up in MSYSTEM without a filter, and every other code is
        ' looked up by KODE in MCABANG.
        If txtToko.Text = sTokoPusat Then
            txtNamaToko.Text = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString
        Else
            txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & EscSql(txtToko.Text) & "'", "NAMA", "").ToString
        End If
    End Sub

    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        ' F1 opens the same picker as the button. Enter saves only in entry mode, like Enter in
        ' txtKet3.
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG " & _
                                       "UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", _
                      "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"},
                      New Integer() {200, 100, 200},
                      New Boolean() {True, True, True},
                      enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter AndAlso cmdSimpan.Enabled Then
            SimpanData()
        End If
    End Sub
  
End Class
