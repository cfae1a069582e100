' Manages the edit state and data loading of a logistics invoice screen, with header fields read
' from TLOGISTIKA and detail rows from TLOGISTIKB shown in GridView1. LockedControl switches the
' fields and grid between editable and read-only, and setTombol switches the toolbar buttons in
' opposite pairs. RefreshData loads one header by invoice number and then calls RefreshGrid, which
' refills the shared daTrading, cbTrading and dtTrading fields. Batal releases the record lock,
' then resets the controls and buttons and clears the form.
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class frmLogistik
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Takes each button's icon by position from the shared image lists on frmUtama, so changing
    ''' the order of those lists changes the icons shown here.
    ''' </summary>
    Private Sub SetIconToolbar()
        Me.cmdTambah.ImageList = frmUtama.ToolbarImageList2
        Me.cmdTambah.ImageIndex = 1
        Me.cmdUbah.ImageList = frmUtama.ToolbarImageList2
        Me.cmdUbah.ImageIndex = 2
        Me.cmdHapus.ImageList = frmUtama.ToolbarImageList2
        Me.cmdHapus.ImageIndex = 3
        Me.cmdTabel.ImageList = frmUtama.ToolbarImageList2
        Me.cmdTabel.ImageIndex = 4
        Me.cmdCetak.ImageList = frmUtama.ToolbarImageList2
        Me.cmdCetak.ImageIndex = 5
        Me.cmdSimpan.ImageList = frmUtama.ToolbarImageList2
        Me.cmdSimpan.ImageIndex = 6
        Me.cmdKeluar.ImageList = frmUtama.ToolbarImageList2
        Me.cmdKeluar.ImageIndex = 7

        Me.SimpleButton10.ImageList = frmUtama.ImageEditForm  '--- Aktifkan baris ini untuk memformat icon tambah, edit dll
        Me.SimpleButton10.ImageIndex = 0
    End Sub
    ''' <summary>
    ''' True is browse mode: add and table are enabled, while edit, delete and save are disabled.
    ''' False reverses each of these.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdTabel.Enabled = bCheck
        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck
    End Sub
    ''' <summary>
    ''' True makes the fields editable: ReadOnly is set to Not bLocked, lookup buttons are shown,
    ''' grid columns become editable and a new-item row appears at the bottom. False does the
    ''' opposite.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        txtFaktur.Properties.ReadOnly = Not bLocked
        txtRef.Properties.ReadOnly = Not bLocked
        dtTgl.Properties.ReadOnly = Not bLocked

        txtPengirim.Properties.ReadOnly = Not bLocked
        ' Buttons(0) assumes the editor has at least one button; the lookup button is hidden
        ' whenever the field is read-only.
        txtPengirim.Properties.Buttons(0).Visible = bLocked
        txtNamaPengirim.Properties.ReadOnly = Not bLocked
        txtAlamatPengirim.Properties.ReadOnly = Not bLocked

        txtPenerima.Properties.ReadOnly = Not bLocked
        txtPenerima.Properties.Buttons(0).Visible = bLocked
        txtNamaPenerima.Properties.ReadOnly = Not bLocked
        txtAlamatPenerima.Properties.ReadOnly = Not bLocked

        txtForklift.Properties.ReadOnly = Not bLocked
        txtPacking.Properties.ReadOnly = Not bLocked
        txtAngkutan.Properties.ReadOnly = Not bLocked
        txtAdm.Properties.ReadOnly = Not bLocked
        txtKet.Properties.ReadOnly = Not bLocked


        For i As Integer = 0 To GridView1.Columns.Count - 1
            GridView1.Columns(i).OptionsColumn.AllowEdit = bLocked
        Next

        If bLocked = False Then
            GridView1.OptionsView.NewItemRowPosition = NewItemRowPosition.None
        Else
            GridView1.OptionsView.NewItemRowPosition = NewItemRowPosition.Bottom
        End If

        ' These three settings are applied the same way whichever mode is passed in.
        PanelCetak.Visible = False
        lblLocked.Visible = False
        lblCetak.Properties.ReadOnly = True
    End Sub
    Private Sub ClearForm()

        txtFaktur.Text = ""
        txtRef.Text = ""
        dtTgl.Text = ""

        txtPengirim.Text = ""
        txtNamaPengirim.Text = ""
        txtAlamatPengirim.Text = ""

        txtPenerima.Text = ""
        txtNamaPenerima.Text = ""
        txtAlamatPenerima.Text = ""

        txtForklift.Value = 0
        txtPacking.Value = 0
        txtAngkutan.Value = 0
        txtAdm.Value = 0

        txtJumlah.Value = 0

        lblCetak.Text = ""
        txtKet.Text = ""

        ' Reloads the grid with an empty invoice number, so it shows only detail rows whose
        ' NO_FAKTUR is empty. The grid refresh also recalculates the totals.
        RefreshGrid("", "")
    End Sub
    Private Sub RefreshData(ByVal sKey As String)
        Try
            ' The key is escaped because it is joined into the SQL text. A Nothing key stays
            ' Nothing, and & turns it into an empty string.
            If sKey IsNot Nothing Then sKey = MySqlHelper.EscapeString(sKey)
            sSQL = "SELECT * FROM TLOGISTIKA WHERE NO_FAKTUR='" & sKey & "'"
            Dim DS As New DataSet
            DS = GetDataSet("TLOGISTIKA", sSQL)
            ' Only the first matching row is used; when no row matches, the form is cleared. A
            ' null in TGL or in the numeric columns makes CDate or CDbl throw, and fields filled
            ' before that point keep their new values.
            If DS.Tables("TLOGISTIKA").Rows.Count > 0 Then
                txtFaktur.Text = DS.Tables("TLOGISTIKA").Rows(0).Item("NO_FAKTUR").ToString
                txtRef.Text = DS.Tables("TLOGISTIKA").Rows(0).Item("REF").ToString
                dtTgl.DateTime = CDate(DS.Tables("TLOGISTIKA").Rows(0).Item("TGL"))

                ' Only the sender and receiver codes are set here; the name and address fields are
                ' left as they were.
                txtPengirim.Text = DS.Tables("TLOGISTIKA").Rows(0).Item("PENGIRIM").ToString
                txtPenerima.Text = DS.Tables("TLOGISTIKA").Rows(0).Item("PENERIMA").ToString

                txtForklift.Value = CDbl(DS.Tables("TLOGISTIKA").Rows(0).Item("FORKLIFT"))
                txtPacking.Value = CDbl(DS.Tables("TLOGISTIKA").Rows(0).Item("PACKING"))
                txtAngkutan.Value = CDbl(DS.Tables("TLOGISTIKA").Rows(0).Item("ANGKUTAN"))
                txtAdm.Value = CDbl(DS.Tables("TLOGISTIKA").Rows(0).Item("ADM"))

                txtJumlah.Value = CDbl(DS.Tables("TLOGISTIKA").Rows(0).Item("NETTO"))
                lblCetak.Text = DS.Tables("TLOGISTIKA").Rows(0).Item("ICETAK").ToString

                RefreshGrid(txtFaktur.Text)

                ' Edit and delete are enabled once a record has loaded, even while the other
                ' buttons are in browse mode.
                cmdUbah.Enabled = True
                cmdHapus.Enabled = True
            Else
                ClearForm()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub
    Sub RefreshGrid(ByVal sKey As String, Optional ByVal sSearch As String = "")
        Try
            ' sSearch is added verbatim after the invoice filter, so it must start with a
            ' connector such as AND. The command builder lets a later Update on daTrading write
            ' grid changes back to the table.
            daTrading = New MySqlDataAdapter("SELECT A.*,CONCAT(A.NAMA,' ',A.KET_NAMA) AS JENIS_BARANG FROM TLOGISTIKB A WHERE A.NO_FAKTUR=@NO_FAKTUR " & sSearch & " ORDER BY A.RECNUM", CN)
            daTrading.SelectCommand.Parameters.AddWithValue("@NO_FAKTUR", If(sKey, ""))
            cbTrading = New MySqlCommandBuilder(daTrading)
            dtTrading = New DataTable
            daTrading.Fill(dtTrading)

            grdGrid.DataSource = dtTrading

            ' Moves focus back to the row handle stored in iLastRow.
            GridView1.FocusedRowHandle = iLastRow

            HitungTotal()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub Batal()
        ' When save is enabled, the form is being edited, so the user must confirm before changes
        ' are discarded; answering No leaves everything unchanged.
        If cmdSimpan.Enabled Then
            If MsgBox("Data belum tersimpan." & vbCrLf & _
                      "Apakah perubahan data ingin dibatalkan?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                ' The lock is released before ClearForm runs, because ClearForm empties
                ' txtFaktur.Text, which identifies the record to unlock.
                UNLOCKED(ModuleProject.eJTrans.FakturPenjualan, txtFaktur.Text)

                LockedControl(False)
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
            End If
        Else
            UNLOCKED(ModuleProject.eJTrans.FakturPenjualan, txtFaktur.Text)

            LockedControl(False)
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
        End If
    End Sub
End Class
