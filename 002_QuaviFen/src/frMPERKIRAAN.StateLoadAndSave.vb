' Loads one MPERKIRAAN row by KODE into the form's editors and writes the editors back as either
' an insert or an update, switching the toolbar and read-only state around those steps.
' RefreshData fills the controls and sets bEdit when a row is found. SimpanData reads bEdit to
' choose between INSERT and UPDATE, then returns to browsing through setTombol(True) and
' ClearForm. setTombol and LockedControl share one flag with opposite meanings: setTombol(True)
' means browsing with only Add enabled and the editors read-only. Every text value passes through
' SqlText before it is joined into the SQL strings.
Imports BELREVEX
Imports MySql.Data.MySqlClient

Partial Public Class frMPERKIRAAN
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Nothing becomes an empty string. Other values are escaped by MySqlHelper.EscapeString so
    ''' that quotes inside them don't end the quoted SQL literals built below.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(sValue)
    End Function
    ''' <summary>
    ''' Each button takes its picture by position from frmUtama's image list, using indexes 1 to 7
    ''' in button order. Reordering that list changes every icon.
    ''' </summary>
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
    ''' True is the browse state: only Add is enabled, and LockedControl(False) makes the editors
    ''' read-only. False is the reverse, used while entering or changing a record.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdUbah.Enabled = Not (bCheck)
        cmdHapus.Enabled = Not (bCheck)
        cmdSimpan.Enabled = Not (bCheck)
        LockedControl(Not (bCheck))
    End Sub
    ''' <summary>
    ''' Leaves cboLevel with no selection (index -1) and puts focus back on Add. bEdit is not
    ''' changed here.
    ''' </summary>
    Private Sub ClearForm()
        txtKode.Text = ""
        txtKet.Text = ""
        cboTipe.Text = ""
        cboLevel.SelectedIndex = -1
        txtLevel1.Text = ""
        txtLevel2.Text = ""
        txtLevel3.Text = ""
        txtLevel4.Text = ""
        txtLevel5.Text = ""
        txtLevel6.Text = ""
        cboKeuangan.Text = ""
        cboSaldoNormal.Text = ""
        cboSubPerkiraan.Text = ""
        cmdTambah.Focus()
    End Sub
    ''' <summary>
    ''' True unlocks the form: the editors become writable, the first button on each level field
    ''' shows, and GroupControl2 is enabled.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        txtKode.Properties.ReadOnly = Not (bLocked)
        txtKet.Properties.ReadOnly = Not (bLocked)
        cboTipe.Properties.ReadOnly = Not (bLocked)
        cboLevel.Properties.ReadOnly = Not (bLocked)
        txtLevel1.Properties.ReadOnly = Not (bLocked)
        txtLevel2.Properties.ReadOnly = Not (bLocked)
        txtLevel3.Properties.ReadOnly = Not (bLocked)
        txtLevel4.Properties.ReadOnly = Not (bLocked)
        txtLevel5.Properties.ReadOnly = Not (bLocked)
        txtLevel6.Properties.ReadOnly = Not (bLocked)
        txtLevel1.Properties.Buttons(0).Visible = bLocked
        txtLevel2.Properties.Buttons(0).Visible = bLocked
        txtLevel3.Properties.Buttons(0).Visible = bLocked
        txtLevel4.Properties.Buttons(0).Visible = bLocked
        txtLevel5.Properties.Buttons(0).Visible = bLocked
        txtLevel6.Properties.Buttons(0).Visible = bLocked
        cboKeuangan.Properties.ReadOnly = Not (bLocked)
        cboSaldoNormal.Properties.ReadOnly = Not (bLocked)
        cboSubPerkiraan.Properties.ReadOnly = Not (bLocked)
        GroupControl2.Enabled = bLocked
    End Sub
    Private Sub RefreshData(ByVal sKey As String)
        Try
            sSQL = "SELECT * FROM MPERKIRAAN WHERE KODE='" & SqlText(sKey) & "'"
            Dim ds As New DataSet
            ds = GetDataSet("MPERKIRAAN", sSQL)
            If ds.Tables("MPERKIRAAN").Rows.Count > 0 Then
                txtKode.Text = ds.Tables("MPERKIRAAN").Rows(0).Item("KODE").ToString
                txtKet.Text = ds.Tables("MPERKIRAAN").Rows(0).Item("KET").ToString
                ' These four columns are stored as list positions and go straight into
                ' SelectedIndex. A null value makes CInt throw, which lands in the Catch.
                cboTipe.SelectedIndex = CInt(ds.Tables("MPERKIRAAN").Rows(0).Item("TIPE"))
                ' I_LEVEL counts from 1 while the combo counts from 0, so a stored level 3 selects
                ' index 2.
                cboLevel.SelectedIndex = CInt(ds.Tables("MPERKIRAAN").Rows(0).Item("I_LEVEL")) - 1
                txtLevel1.Text = ds.Tables("MPERKIRAAN").Rows(0).Item("LEVEL1").ToString
                txtLevel2.Text = ds.Tables("MPERKIRAAN").Rows(0).Item("LEVEL2").ToString
                txtLevel3.Text = ds.Tables("MPERKIRAAN").Rows(0).Item("LEVEL3").ToString
                txtLevel4.Text = ds.Tables("MPERKIRAAN").Rows(0).Item("LEVEL4").ToString
                txtLevel5.Text = ds.Tables("MPERKIRAAN").Rows(0).Item("LEVEL5").ToString
                txtLevel6.Text = ds.Tables("MPERKIRAAN").Rows(0).Item("LEVEL6").ToString
                cboKeuangan.SelectedIndex = CInt(ds.Tables("MPERKIRAAN").Rows(0).Item("KEUANGAN"))
                cboSaldoNormal.SelectedIndex = CInt(ds.Tables("MPERKIRAAN").Rows(0).Item("SALDO_NORMAL"))
                cboSubPerkiraan.SelectedIndex = CInt(ds.Tables("MPERKIRAAN").Rows(0).Item("SUB_PERKIRAAN"))

                cmdUbah.Enabled = True
                cmdHapus.Enabled = True
                ' Marks the record as loaded, so the next SimpanData takes the UPDATE branch.
                bEdit = True
            Else
                ' When nothing matches, the form is cleared while bEdit and the button states stay
                ' as they were.
                ClearForm()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
    Private Sub SimpanData()
        Try
            ' If validation fails, the save stops before anything is written.
            If DataIsValid() = False Then Exit Sub
            If Not (bEdit) Then
                sSQL = "INSERT INTO MPERKIRAAN(KODE,KET,TIPE,I_LEVEL,LEVEL1,LEVEL2,LEVEL3,LEVEL4,LEVEL5,LEVEL6,KEUANGAN,SALDO_NORMAL,SUB_PERKIRAAN) VALUES("
                ' A new record always gets TIPE '1'. Its level is the index plus one, so index 2
                ' stores '3'.
                sSQL = sSQL & "'" & SqlText(txtKode.Text) & "','" & SqlText(txtKet.Text) & "','1','" & cboLevel.SelectedIndex + 1 & "','" & SqlText(txtLevel1.Text) & "','" & SqlText(txtLevel2.Text) & "','" & SqlText(txtLevel3.Text) & "','" & SqlText(txtLevel4.Text) & "','" & SqlText(txtLevel5.Text) & "','" & SqlText(txtLevel6.Text) & "','" & cboKeuangan.SelectedIndex & "','" & cboSaldoNormal.SelectedIndex & "','" & cboSubPerkiraan.SelectedIndex & "')"
                ExecuteSQL(sSQL)
                ' For a new record at level n, the codes typed in LEVEL1 through LEVEL(n-1) get
                ' TIPE '0'. For example, level 4 updates the three codes in txtLevel1 to
                ' txtLevel3. Level 1 matches no case and changes nothing.
                Select Case (cboLevel.SelectedIndex + 1).ToString
                    Case "2"
                        ExecuteSQL("UPDATE MPERKIRAAN SET TIPE='0' WHERE KODE='" & SqlText(txtLevel1.Text) & "'")
                    Case "3"
                        ExecuteSQL("UPDATE MPERKIRAAN SET TIPE='0' WHERE KODE IN ('" & SqlText(txtLevel1.Text) & "','" & SqlText(txtLevel2.Text) & "')")
                    Case "4"
                        ExecuteSQL("UPDATE MPERKIRAAN SET TIPE='0' WHERE KODE IN ('" & SqlText(txtLevel1.Text) & "','" & SqlText(txtLevel2.Text) & "','" & SqlText(txtLevel3.Text) & "')")
                    Case "5"
                        ExecuteSQL("UPDATE MPERKIRAAN SET TIPE='0' WHERE KODE IN ('" & SqlText(txtLevel1.Text) & "','" & SqlText(txtLevel2.Text) & "','" & SqlText(txtLevel3.Text) & "','" & SqlText(txtLevel4.Text) & "')")
                    Case "6"
                        ExecuteSQL("UPDATE MPERKIRAAN SET TIPE='0' WHERE KODE IN ('" & SqlText(txtLevel1.Text) & "','" & SqlText(txtLevel2.Text) & "','" & SqlText(txtLevel3.Text) & "','" & SqlText(txtLevel4.Text) & "','" & SqlText(txtLevel5.Text) & "')")

                End Select
            Else
                ' An update leaves KODE, TIPE and the level columns unchanged. It writes only the
                ' description and three list positions.
                sSQL = "UPDATE MPERKIRAAN SET KET='" & SqlText(txtKet.Text) & "',KEUANGAN='" & cboKeuangan.SelectedIndex & "',SALDO_NORMAL='" & cboSaldoNormal.SelectedIndex & "',SUB_PERKIRAAN='" & cboSubPerkiraan.SelectedIndex & "' WHERE KODE='" & SqlText(txtKode.Text) & "'"
                ExecuteSQL(sSQL)
                ' The new description is copied to rows with the same KODE in MFORMNERACA and
                ' MFORMLABARUGI. Each ExecuteSQL runs on its own, so a failure partway leaves the
                ' earlier statements applied.
                sSQL = "UPDATE MFORMNERACA SET KET='" & SqlText(txtKet.Text) & "' WHERE KODE='" & SqlText(txtKode.Text) & "'"
                ExecuteSQL(sSQL)
                sSQL = "UPDATE MFORMLABARUGI SET KET='" & SqlText(txtKet.Text) & "' WHERE KODE='" & SqlText(txtKode.Text) & "'"
                ExecuteSQL(sSQL)
                bEdit = False
            End If
            ' Runs after either branch. If an exception occurs, control skips to the Catch and the
            ' form stays in its editing state.
            setTombol(True)
            ClearForm()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
End Class
