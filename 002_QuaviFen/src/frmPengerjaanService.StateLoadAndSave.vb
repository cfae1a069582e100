' Runs the header and line screens of a service work order. RefreshData reads one TKERJASERVICEA
' header into the edit controls and then calls RefreshGrid, which binds that order's
' TKERJASERVICEB lines to the grid; ClearForm empties the header and calls RefreshGrid with an
' empty key. setTombol and LockedControl switch the form between browse and edit mode. The
' adapter, command builder and table for the lines live in form-level fields (daTrading,
' cbTrading, dtTrading), so they outlive each load.
Imports BELREVEX
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraGrid.Columns
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Views.Base
Imports System.Drawing.Printing
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraReports.Parameters
Imports MySql.Data.MySqlClient

Partial Public Class frmPengerjaanService
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Every toolbar button takes its picture from the same frmUtama.ToolbarImageList2, at indexes
    ''' 1 to 7 in button order.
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
    ''' True enables Tambah and Tabel and disables Ubah, Hapus and Simpan; False does the reverse.
    ''' cmdCetak and cmdKeluar are not touched here.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdTabel.Enabled = bCheck
        cmdUbah.Enabled = Not (bCheck)
        cmdHapus.Enabled = Not (bCheck)
        cmdSimpan.Enabled = Not (bCheck)
    End Sub

    ''' <summary>
    ''' True makes the fields editable and shows their lookup buttons, since ReadOnly is set to Not
    ''' bLocked. txtNoKerja and txtNamaToko stay read-only in both modes.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        txtNoKerja.Properties.ReadOnly = True
        txtToko.Properties.ReadOnly = Not (bLocked)
        txtToko.Properties.Buttons(0).Visible = bLocked
        txtNamaToko.Properties.ReadOnly = True
        txtSN.Properties.ReadOnly = Not (bLocked)
        txtSN.Properties.Buttons(0).Visible = bLocked
        txtTeknisi.Properties.ReadOnly = Not (bLocked)
        txtTeknisi.Properties.Buttons(0).Visible = bLocked
        txtReimbusment.Properties.ReadOnly = Not (bLocked)
        txtReimbusment.Properties.Buttons(0).Visible = bLocked
        cboStatus.Properties.ReadOnly = Not (bLocked)

        txtBaut.Properties.ReadOnly = Not (bLocked)
        txtNoDPP.Properties.ReadOnly = Not (bLocked)
        dtTgl.Properties.ReadOnly = Not (bLocked)
        txtKet.Properties.ReadOnly = Not (bLocked)
        txtTeknisi.Properties.ReadOnly = Not (bLocked)
        Dim i As Integer
        ' Each grid column's AllowEdit follows the same flag. The new-item row appears at the
        ' bottom only when the lines are editable.
        For i = 0 To GridView1.Columns.Count - 1
            GridView1.Columns(i).OptionsColumn.AllowEdit = bLocked
        Next
        If bLocked = False Then
            GridView1.OptionsView.NewItemRowPosition = NewItemRowPosition.None
        Else : GridView1.OptionsView.NewItemRowPosition = NewItemRowPosition.Bottom
        End If
        ' This always hides the label. Only RefreshData shows it, from LockTransaksi.
        lblLocked.Visible = False
    End Sub
    Private Sub ClearForm()
        txtNoKerja.Text = ""
        txtNamaToko.Text = ""
        txtToko.Text = ""
        dtTgl.Text = ""
        txtSN.Text = ""
        txtTipeBarang.Text = ""
        txtKerusakan1.Text = ""
        txtKerusakan2.Text = ""
        txtKerusakan3.Text = ""
        txtTeknisi.Text = ""
        txtReimbusment.Text = ""
        cboStatus.SelectedIndex = -1
        txtBaut.Text = ""
        txtNoDPP.Text = ""
        TextEdit4.Text = ""
        txtKet.Text = ""
        lblCetak.Text = ""
        txtTeknisi.Text = ""
        ' An empty key loads only the lines whose NO_KERJA is empty. This rebinds the grid to a
        ' fresh table instead of leaving the old order's lines.
        RefreshGrid("")
    End Sub

    ''' <summary>
    ''' Loads one order header by its number, using only the first matching row. A Nothing key is
    ''' searched as an empty string. If no row matches, the form is cleared.
    ''' </summary>
    ''' <summary>
    ''' Writes the work order, with its number also in NO_ORDER, where the line check and the print
    ''' look for it; a new one also gets its input time and an INPOS drawn for the IMEI, which the
    ''' delete check compares with STATUS_SERVICE. The IMEI's service status is then recomputed, as
    ''' a delete does.
    ''' </summary>
    Private Sub SimpanData()
        ' The record is matched on NO_KERJA. CABANG takes the typed store when bAdaToko is set,
        ' and sToko otherwise. STATUS_BARANG is stored as the combo index text: for example, index
        ' 2 is saved as "2", and RefreshData turns it back into an index with CInt.
        ServiceSQL.Simpan("TKERJASERVICEA", "NO_KERJA", txtNoKerja.Text, New Dictionary(Of String, Object) From {
            {"NO_ORDER", txtNoKerja.Text}, {"CABANG", If(bAdaToko, txtToko.Text, sToko)}, {"TGL", dtTgl.DateTime}, {"SN", txtSN.Text},
            {"NAMA", txtTipeBarang.Text}, {"KLP", txtKLP.Text}, {"KODE", txtKODE.Text}, {"GD_SERVICE", txtGD.Text},
            {"KERUSAKAN1", txtKerusakan1.Text}, {"KERUSAKAN2", txtKerusakan2.Text}, {"KERUSAKAN3", txtKerusakan3.Text},
            {"TEKNISI", txtTeknisi.Text}, {"REIMBUSMENT", txtReimbusment.Text}, {"STATUS_BARANG", cboStatus.SelectedIndex.ToString},
            {"BAUT", txtBaut.Text}, {"NO_DPP", txtNoDPP.Text}, {"KET", txtKet.Text}},
            Function()
                ' The drawn INPOS is also put in txtInpos, so the form shows the value that was
                ' written.
                txtInpos.Text = GetINPOS(txtSN.Text)
                Return New Dictionary(Of String, Object) From {{"INPOS", txtInpos.Text}, {"TGL_INPUT", Now}}
            End Function)
        UpdateStatusAkhirService(txtSN.Text)
    End Sub

    Private Sub RefreshData(ByVal sKey As String)
        Try
            ' EscapeString keeps a quote in the key from ending the SQL literal; for example, A'1
            ' is sent as A\'1.
            sSQL = "SELECT * FROM TKERJASERVICEA WHERE NO_KERJA='" & MySqlHelper.EscapeString(If(sKey, "")) & "'"
            Dim ds As DataSet = New DataSet
            ds = GetDataSet("TKERJASERVICEA", sSQL)
            If ds.Tables("TKERJASERVICEA").Rows.Count > 0 Then
                txtNoKerja.Text = ds.Tables("TKERJASERVICEA").Rows(0).Item("NO_KERJA").ToString
                txtToko.Text = ds.Tables("TKERJASERVICEA").Rows(0).Item("CABANG").ToString

                ' A NULL TGL makes CDate throw, and a NULL STATUS_BARANG makes CInt throw. The
                ' Catch then shows the message, and the fields filled before that point keep their
                ' new values.
                dtTgl.DateTime = CDate(ds.Tables("TKERJASERVICEA").Rows(0).Item("TGL"))
                txtSN.Text = ds.Tables("TKERJASERVICEA").Rows(0).Item("SN").ToString
                txtTipeBarang.Text = ds.Tables("TKERJASERVICEA").Rows(0).Item("NAMA").ToString

                txtKerusakan1.Text = ds.Tables("TKERJASERVICEA").Rows(0).Item("KERUSAKAN1").ToString
                txtKerusakan2.Text = ds.Tables("TKERJASERVICEA").Rows(0).Item("KERUSAKAN2").ToString
                txtKerusakan3.Text = ds.Tables("TKERJASERVICEA").Rows(0).Item("KERUSAKAN3").ToString

                txtTeknisi.Text = ds.Tables("TKERJASERVICEA").Rows(0).Item("TEKNISI").ToString

                txtReimbusment.Text = ds.Tables("TKERJASERVICEA").Rows(0).Item("REIMBUSMENT").ToString
                cboStatus.SelectedIndex = CInt(ds.Tables("TKERJASERVICEA").Rows(0).Item("STATUS_BARANG"))

                txtBaut.Text = ds.Tables("TKERJASERVICEA").Rows(0).Item("BAUT").ToString
                txtNoDPP.Text = ds.Tables("TKERJASERVICEA").Rows(0).Item("NO_DPP").ToString

                txtKet.Text = ds.Tables("TKERJASERVICEA").Rows(0).Item("KET").ToString
                lblCetak.Text = ds.Tables("TKERJASERVICEA").Rows(0).Item("ICETAK").ToString

                txtTeknisi.Text = ds.Tables("TKERJASERVICEA").Rows(0).Item("TEKNISI").ToString

                txtInpos.Text = ds.Tables("TKERJASERVICEA").Rows(0).Item("INPOS").ToString

                ' The lock check's result only sets whether lblLocked is shown; it does not change
                ' which controls are editable.
                If LockTransaksi(8, txtNoKerja.Text, dtTgl.DateTime, False, True) Then
                    lblLocked.Visible = True
                Else
                    lblLocked.Visible = False
                End If
                ' The lines are loaded with the number as read from the row, and then Ubah and
                ' Hapus are enabled for the loaded order.
                RefreshGrid(txtNoKerja.Text)
                cmdUbah.Enabled = True
                cmdHapus.Enabled = True
            Else
                ' When no row matches, the form is cleared and Ubah and Hapus are disabled, so
                ' there is nothing to edit or delete.
                ClearForm()
                cmdUbah.Enabled = False
                cmdHapus.Enabled = False
                lblLocked.Visible = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Error")
        End Try
    End Sub

    Public Sub RefreshGrid(ByVal sKey As String)
        Try
            ' The key is passed as a parameter. The command builder derives insert, update and
            ' delete commands from this SELECT *, which lets daTrading write dtTrading back later.
            daTrading = New MySqlDataAdapter("SELECT * FROM TKERJASERVICEB WHERE NO_KERJA=@NO_KERJA", BELREVEX.CELLULAR.CN)
            daTrading.SelectCommand.Parameters.AddWithValue("@NO_KERJA", If(sKey, ""))
            cbTrading = New MySqlCommandBuilder(daTrading)
            dtTrading = New DataTable
            daTrading.Fill(dtTrading)
            ' Each call binds a new table, so any grid edits not yet written back are dropped.
            grdGrid.DataSource = dtTrading
        Catch ex As Exception
            ' A failure shows only the message. The grid keeps whatever it was bound to before,
            ' because DataSource is set only after Fill succeeds.
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
