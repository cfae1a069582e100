' Loads one TTERIMAUANGA header record by NO_FAKTUR into the form's fields and its TTERIMAUANGB
' detail rows into the grid, and switches the toolbar and editors between browse and edit states.
' RefreshData fills the header fields, sets the lock label, then calls RefreshGrid. If no row
' matches, it falls back to ClearForm, which also calls RefreshGrid, with an empty key.
' RefreshGrid recomputes the header NETTO from the detail rows and writes it back, so every load
' or clear also issues an UPDATE.
Imports DevExpress.XtraReports.UI
Imports MySql.Data.MySqlClient
Imports BELREVEX
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls

Partial Public Class frmTerimaUangSupplier
    Inherits DevExpress.XtraEditors.XtraForm

    Public WithEvents txtFaktur As DevExpress.XtraEditors.TextEdit

    ''' <summary>
    ''' Toolbar buttons take images 1 to 7 of frmUtama's toolbar list in button order; the three
    ''' navigation buttons take images 0 to 2 of a separate list.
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

        ' BUTTON NAVIGASI
        SimpleButton10.ImageList = frmUtama.ImageEditForm
        SimpleButton10.ImageIndex = 0
        SimpleButton11.ImageList = frmUtama.ImageEditForm
        SimpleButton11.ImageIndex = 1
        SimpleButton12.ImageList = frmUtama.ImageEditForm
        SimpleButton12.ImageIndex = 2

    End Sub

    ''' <summary>
    ''' True gives browse mode (add and table on; change, delete and save off); False gives the
    ''' reverse. RefreshData re-enables change and delete after any successful load.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdTabel.Enabled = bCheck
        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck
    End Sub

    Private Sub LockedControl(ByVal bLocked As Boolean)
        Dim iCount As Integer

        ' These fields stay read-only in both modes; here bLocked True means editable.
        txtFaktur.Properties.ReadOnly = True
        txtRef.Properties.ReadOnly = Not bLocked
        txtToko.Properties.ReadOnly = Not bLocked
        ' The branch field is also fully disabled outside edit mode, not only read-only.
        txtToko.Enabled = bLocked
        txtNamaToko.Properties.ReadOnly = True
        dtTgl.Properties.ReadOnly = Not bLocked
        txtSupp.Properties.ReadOnly = Not bLocked
        ' The first editor button on the supplier field is shown only while editing.
        txtSupp.Properties.Buttons(0).Visible = bLocked
        txtNamaSupp.Properties.ReadOnly = True
        txtKet.Properties.ReadOnly = Not bLocked

        For iCount = 0 To GridView1.Columns.Count - 1
            GridView1.Columns(iCount).OptionsColumn.AllowEdit = bLocked
        Next

        ' A new-item row appears at the grid bottom only in edit mode.
        If bLocked = False Then
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None
        Else
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        End If
        ' The lock label is always hidden here; RefreshData sets it again after loading a record.
        lblLocked.Visible = False

        txtSearch.Properties.ReadOnly = Not bLocked
        PictureEdit1.Properties.ReadOnly = Not bLocked
        PictureEdit2.Properties.ReadOnly = Not bLocked


    End Sub

    Private Sub ClearForm()

        txtFaktur.Text = ""
        txtRef.Text = ""
        txtNamaToko.Text = ""
        txtToko.Text = ""
        dtTgl.Text = ""
        txtSupp.Text = ""
        txtNamaSupp.Text = ""
        txtKet.Text = ""
        lblCetak.Text = ""

        RefreshGrid("")

    End Sub

    Private Sub RefreshData(ByVal sKey As String)
        Try
            ' A Nothing key becomes an empty string before escaping.
            sSQL = "SELECT * FROM TTERIMAUANGA WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(If(sKey, "")) & "'"
            Dim dsTemp As New DataSet
            dsTemp = GetDataSet("TTERIMAUANGA", sSQL)
            ' Only the first matching row is used.
            If dsTemp.Tables("TTERIMAUANGA").Rows.Count > 0 Then
                txtFaktur.Text = dsTemp.Tables("TTERIMAUANGA").Rows(0)("NO_FAKTUR").ToString
                txtRef.Text = dsTemp.Tables("TTERIMAUANGA").Rows(0)("REF").ToString
                txtToko.Text = dsTemp.Tables("TTERIMAUANGA").Rows(0)("CABANG").ToString
                ' CDate throws on a null TGL; the Catch below reports it.
                dtTgl.DateTime = CDate(dsTemp.Tables("TTERIMAUANGA").Rows(0)("TGL"))
                txtSupp.Text = dsTemp.Tables("TTERIMAUANGA").Rows(0)("SUPP").ToString
                txtKet.Text = dsTemp.Tables("TTERIMAUANGA").Rows(0)("KET").ToString
                lblCetak.Text = dsTemp.Tables("TTERIMAUANGA").Rows(0)("ICETAK").ToString


                ' Only the lock label depends on this result; the buttons are enabled either way.
                If LockTransaksi(6, txtFaktur.Text, dtTgl.DateTime, False, True) = True Then
                    lblLocked.Visible = True
                Else
                    lblLocked.Visible = False
                End If
                RefreshGrid(txtFaktur.Text)
                cmdUbah.Enabled = True
                cmdHapus.Enabled = True
                GetAttributToko(dsTemp.Tables("TTERIMAUANGA").Rows(0)("CABANG").ToString)
            Else
                ClearForm()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try

    End Sub
    Sub RefreshGrid(ByVal sKey As String, Optional ByVal sSearch As String = "")
        Try

            ' sSearch is appended unescaped after the WHERE clause, so callers must begin it with
            ' a connector such as AND; the default adds nothing. The command builder lets the
            ' shared adapter generate the write commands used to save grid edits.
            daTrading = New MySqlDataAdapter("SELECT * FROM TTERIMAUANGB WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(If(sKey, "")) & "' " & sSearch & " ORDER BY RECNUM", CN)
            cbTrading = New MySqlCommandBuilder(daTrading)
            dtTrading = New DataTable
            daTrading.Fill(dtTrading)
            grdGrid.DataSource = dtTrading
            GridView1.FocusedRowHandle = CInt(iLastRow)

            Dim cTot As Double

            ' The sum uses txtFaktur.Text, not sKey, and IFNULL turns "no rows" into 0. Example:
            ' detail rows of 100 and 250.5 give NETTO 350.5.
            cTot = CDbl(GetFieldValue("TTERIMAUANGB", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'", "IFNULL(SUM(NILAI_RETUR),0)", ""))
            ' Invariant culture keeps the decimal point as "." in the SQL, even under a locale
            ' that uses a comma.
            ExecuteSQL("UPDATE TTERIMAUANGA SET NETTO=" & cTot.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'")

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

End Class
