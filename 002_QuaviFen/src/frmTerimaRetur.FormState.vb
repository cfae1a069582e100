' Manages a returns-receipt entry form whose header lives in table TTERIMARETURA, keyed by
' NO_FAKTUR. RefreshData loads one header row into the fields, checks the transaction lock,
' reloads the detail grid and enables edit and delete. SimpanData writes the same fields back.
' setTombol and LockedControl switch the toolbar and inputs between browsing and editing.
' ClearForm blanks everything and empties the grid.
Imports BELREVEX

Partial Public Class frmTerimaRetur
    Inherits DevExpress.XtraEditors.XtraForm

    Public WithEvents GridControl1 As DevExpress.XtraGrid.GridControl

    ''' <summary>
    ''' Each button takes its icon by position from image lists shared on frmUtama, so reordering
    ''' those lists changes which icon every button shows.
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

        SimpleButton10.ImageList = frmUtama.ImageEditForm
        SimpleButton10.ImageIndex = 0
        SimpleButton11.ImageList = frmUtama.ImageEditForm
        SimpleButton11.ImageIndex = 1
        SimpleButton12.ImageList = frmUtama.ImageEditForm
        SimpleButton12.ImageIndex = 2


    End Sub
    ''' <summary>
    ''' True gives the browse state, where only add and table are enabled; False gives the editing
    ''' state, where edit, delete and save are enabled instead.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdTabel.Enabled = bCheck
        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck
    End Sub

    ''' <summary>
    ''' Passing True makes the inputs and the grid editable. Fields that are looked up or computed
    ''' (number, names, due date, tax amount, netto) stay read-only either way.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        txtFaktur.Properties.ReadOnly = True
        txtRef.Properties.ReadOnly = Not bLocked
        txtToko.Properties.ReadOnly = Not bLocked
        txtToko.Enabled = bLocked
        txtNamaToko.Properties.ReadOnly = True
        dtTgl.Properties.ReadOnly = Not bLocked
        dtTgl2.Properties.ReadOnly = Not bLocked
        txtTerm.Properties.ReadOnly = Not bLocked
        dtJTGL.Properties.ReadOnly = True
        txtSupp.Properties.ReadOnly = Not bLocked
        ' The supplier lookup button is shown only while the field is editable.
        txtSupp.Properties.Buttons(0).Visible = bLocked
        txtNamaSupp.Properties.ReadOnly = True
        txtKet.Properties.ReadOnly = Not bLocked
        txtDiscPersen.Properties.ReadOnly = Not bLocked
        txtDisc.Properties.ReadOnly = Not bLocked
        txtOngkos.Properties.ReadOnly = Not bLocked
        txtPpnPersen.Properties.ReadOnly = Not bLocked
        txtPpn.Properties.ReadOnly = True
        txtLain2.Properties.ReadOnly = Not bLocked
        txtNetto.Properties.ReadOnly = True

        ' Every grid column follows the same edit flag, so no column can be edited on its own.
        For intX As Integer = 0 To GridView1.Columns.Count - 1 Step 1
            GridView1.Columns(intX).OptionsColumn.AllowEdit = bLocked
        Next

        ' The blank new-row line appears only when editing, so lines cannot be appended while
        ' browsing.
        If bLocked = False Then
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None
        Else
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        End If
        ' Hidden on every call; only RefreshData shows it again, after checking the loaded
        ' document.
        lblLocked.Visible = False
        lblCetak.Properties.ReadOnly = True

        txtSearch.Properties.ReadOnly = Not bLocked
        PictureEdit1.Properties.ReadOnly = Not bLocked
        PictureEdit2.Properties.ReadOnly = Not bLocked


    End Sub
    Private Sub LockedHeader(ByVal bLocked As Boolean)

    End Sub
    Private Sub ClearForm()

        txtFaktur.Text = ""
        txtRef.Text = ""
        txtNamaToko.Text = ""
        txtToko.Text = ""
        dtTgl.Text = ""
        dtTgl2.Text = ""
        txtTerm.Value = 0
        dtJTGL.Text = ""
        txtSupp.Text = ""
        txtNamaSupp.Text = ""
        txtKet.Text = ""
        txtDiscPersen.Value = 0
        txtDisc.Value = 0
        txtOngkos.Value = 0
        txtPpnPersen.Value = 0
        txtPpn.Value = 0
        txtLain2.Value = 0
        txtNetto.Value = 0
        lblCetak.Text = ""

        ' Reloads the detail grid with empty keys, the same call RefreshData makes with the
        ' document number.
        RefreshGrid("", "")

    End Sub
    ''' <summary>
    ''' Writes the header: a new document gets its user and input time, a saved one its editing
    ''' user and time.
    ''' </summary>
    Private Sub SimpanData()
        ' CABANG comes from the store field when bAdaToko is set, otherwise from sToko. PPN stores
        ' the percentage and NILAI_PPN the computed amount.
        ServiceSQL.Simpan("TTERIMARETURA", "NO_FAKTUR", txtFaktur.Text, New Dictionary(Of String, Object) From {
            {"CABANG", If(bAdaToko, txtToko.Text, sToko)}, {"REF", txtRef.Text}, {"TGL", dtTgl.DateTime},
            {"TGL2", dtTgl2.DateTime}, {"TERM", txtTerm.Value}, {"JTGL", dtJTGL.DateTime},
            {"SUPP", txtSupp.Text}, {"KET", txtKet.Text}, {"DISC_PERSEN", txtDiscPersen.Value}, {"DISC", txtDisc.Value},
            {"ONGKOS", txtOngkos.Value}, {"PPN", txtPpnPersen.Value}, {"NILAI_PPN", txtPpn.Value},
            {"LAIN2", txtLain2.Value}, {"NETTO", txtNetto.Value}},
            Function() New Dictionary(Of String, Object) From {{"USER_NAME", sUserName}, {"TGL_INPUT", Now}},
            New Dictionary(Of String, Object) From {{"USER_EDIT", sUserName}, {"TGL_EDIT", Now}})
    End Sub
    Private Sub RefreshData(ByVal sKey As String)

        Try

            ' Backslashes and single quotes in the key are doubled before quoting, e.g. A'1\
            ' becomes A''1\\.
            sSQL = "SELECT * FROM TTERIMARETURA WHERE NO_FAKTUR='" & Replace(Replace(sKey, "\", "\\"), "'", "''") & "'"

            Dim oRsLoad As New DataSet
            oRsLoad = GetDataSet("TTERIMARETURA", sSQL)
            ' If no row is found, the form is cleared, so nothing from an earlier document stays
            ' on screen.
            If oRsLoad.Tables("TTERIMARETURA").Rows.Count > 0 Then

                txtFaktur.Text = oRsLoad.Tables("TTERIMARETURA").Rows(0).Item("NO_FAKTUR").ToString
                txtRef.Text = oRsLoad.Tables("TTERIMARETURA").Rows(0).Item("REF").ToString

                txtToko.Text = oRsLoad.Tables("TTERIMARETURA").Rows(0).Item("CABANG").ToString
                ' These conversions expect the columns to hold values; any exception jumps to the
                ' Catch, leaving the fields set so far in place.
                dtTgl.DateTime = CDate(oRsLoad.Tables("TTERIMARETURA").Rows(0).Item("TGL"))
                dtTgl2.DateTime = CDate(oRsLoad.Tables("TTERIMARETURA").Rows(0).Item("TGL2"))
                txtTerm.Value = CInt(oRsLoad.Tables("TTERIMARETURA").Rows(0).Item("TERM"))
                dtJTGL.DateTime = CDate(oRsLoad.Tables("TTERIMARETURA").Rows(0).Item("JTGL"))
                txtSupp.Text = oRsLoad.Tables("TTERIMARETURA").Rows(0).Item("SUPP").ToString
                txtKet.Text = oRsLoad.Tables("TTERIMARETURA").Rows(0).Item("KET").ToString

                txtDiscPersen.Value = CDbl(oRsLoad.Tables("TTERIMARETURA").Rows(0).Item("DISC_PERSEN"))
                txtDisc.Value = CDbl(oRsLoad.Tables("TTERIMARETURA").Rows(0).Item("DISC"))
                txtOngkos.Value = CDbl(oRsLoad.Tables("TTERIMARETURA").Rows(0).Item("ONGKOS"))

                txtPpnPersen.Value = CDbl(oRsLoad.Tables("TTERIMARETURA").Rows(0).Item("PPN"))
                txtPpn.Value = CDbl(oRsLoad.Tables("TTERIMARETURA").Rows(0).Item("NILAI_PPN"))
                txtLain2.Value = CDbl(oRsLoad.Tables("TTERIMARETURA").Rows(0).Item("LAIN2"))
                txtNetto.Value = CDbl(oRsLoad.Tables("TTERIMARETURA").Rows(0).Item("NETTO"))
                lblCetak.Text = oRsLoad.Tables("TTERIMARETURA").Rows(0).Item("ICETAK").ToString
                ' A True result from LockTransaksi shows the locked label for this document and
                ' date.
                If LockTransaksi(SImTransaksi.ePurchaseReturn, txtFaktur.Text, dtTgl.DateTime, False, True) = True Then
                    lblLocked.Visible = True
                Else
                    lblLocked.Visible = False
                End If

                ' Detail lines are loaded by the document number just read, not by the raw key
                ' passed in.
                RefreshGrid(txtFaktur.Text, "")

                ' Set directly instead of through setTombol, so add, table and save keep whatever
                ' state they already had.
                cmdUbah.Enabled = True
                cmdHapus.Enabled = True
                ' Store attributes are fetched using the CABANG value of the loaded row.
                GetAttributToko(oRsLoad.Tables("TTERIMARETURA").Rows(0).Item("CABANG").ToString)

            Else
                ClearForm()

            End If

        Catch ex As Exception
            ' Any failure in loading is shown as a critical message box, and the form is not
            ' cleared.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try


    End Sub

End Class
