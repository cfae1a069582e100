' Shows a single receipt detail row for viewing or for new entry. On load, RefreshData reads the
' row whose RECNUM is held in sRecordNumber and sets bEdit to match. When a row is found, its
' values fill the form and ControlLocked(False) makes the fields read-only. When there is no
' record number or no matching row, the form is cleared and ControlLocked(True) leaves the fields
' editable. Closing the form refreshes the parent receipt grid for the current voucher.
Imports BELREVEX.CELLULAR

Partial Public Class frmPenerimaanDetil
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub frmPenerimaanDetil_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.txtPelanggan.Focus()
    End Sub

    Private Sub frmPenerimaanDetil_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Reloads the parent grid for the voucher typed on the parent form, so a saved or changed
        ' detail row shows once this dialog closes.
        frmPenerimaan.RefreshGrid(frmPenerimaan.txtVoucher.Text)
        frmPenerimaan.grdGrid.Focus()
    End Sub

    Private Sub frmPenerimaanDetil_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' Button images are taken from the main form's shared image list before the record is loaded.
    ''' </summary>
    Private Sub frmPenerimaanDetil_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.cmdSimpan.ImageList = frmUtama.ToolbarImageList2
        Me.cmdSimpan.ImageIndex = 6

        Me.cmdKeluar.ImageList = frmUtama.ToolbarImageList2
        Me.cmdKeluar.ImageIndex = 7

        Call RefreshData()
    End Sub

    ''' <summary>
    ''' Resets the text and numeric fields to empty and zero for a new entry.
    ''' </summary>
    Private Sub ClearForm()
        txtPelanggan.Text = ""
        txtFaktur.Text = ""
        txtTipeBayar.Text = ""
        txtNoGiro.Text = ""
        txtFakturUM.Text = ""
        txtKet.Text = ""

        txtSaldo.Value = 0
        txtDisc.Value = 0
        txtBayar.Value = 0
        txtBiaya.Value = 0

        txtPotHarga.Value = 0
        txtPotRetur.Value = 0
        txtPotRefund.Value = 0
        txtPotBB.Value = 0
        txtPotOngKirim.Value = 0
    End Sub

    ''' <summary>
    ''' Passing True leaves the fields writable and shows the lookup buttons. Passing False makes
    ''' them read-only and hides the buttons. Saldo and Disc are disabled either way, and cmdSimpan
    ''' stays enabled in both cases.
    ''' </summary>
    Private Sub ControlLocked(ByVal blocked As Boolean)
        txtPelanggan.Properties.ReadOnly = (blocked = False)
        txtFaktur.Properties.ReadOnly = (blocked = False)
        Me.txtFaktur.Properties.Buttons(0).Visible = blocked
        txtTipeBayar.Properties.ReadOnly = (blocked = False)
        Me.txtTipeBayar.Properties.Buttons(0).Visible = blocked
        txtNoGiro.Properties.ReadOnly = (blocked = False)
        Me.txtNoGiro.Properties.Buttons(0).Visible = blocked
        ' Both nominal boxes are shown here. RefreshData hides them again after this call when an
        ' existing row is loaded, so the order of those calls matters.
        Me.txtNominalGiro.Visible = True
        txtFakturUM.Properties.ReadOnly = (blocked = False)
        Me.txtFakturUM.Properties.Buttons(0).Visible = blocked
        Me.txtNominalUM.Visible = True

        txtKet.Properties.ReadOnly = (blocked = False)

        txtSaldo.Enabled = False
        txtDisc.Enabled = False
        txtBayar.Properties.ReadOnly = (blocked = False)
        txtBiaya.Properties.ReadOnly = (blocked = False)

        txtPotHarga.Properties.ReadOnly = (blocked = False)
        txtPotRetur.Properties.ReadOnly = (blocked = False)
        txtPotRefund.Properties.ReadOnly = (blocked = False)
        txtPotBB.Properties.ReadOnly = (blocked = False)
        txtPotOngKirim.Properties.ReadOnly = (blocked = False)

        Me.cmdSimpan.Enabled = True
        Me.SimpleButton1.Enabled = blocked
    End Sub

    Private Sub RefreshData()
        Try
            sSQL = "SELECT * FROM TPENERIMAANB "
            ' With no record number, WHERE 1=0 returns an empty table with the correct columns,
            ' which leads to the new-entry branch below.
            If sRecordNumber = "" Then
                sSQL = sSQL & "WHERE 1=0"
            Else
                ' CLng rejects a non-numeric record number. The exception is caught below and
                ' shown as a message, leaving the form as it was.
                sSQL = sSQL & "WHERE(RECNUM = " & CLng(sRecordNumber) & ")"
            End If

            Dim DS As New DataSet
            DS = GetDataSet("TPENERIMAANB", sSQL)
            If DS.Tables("TPENERIMAANB").Rows.Count > 0 Then
                Me.txtPelanggan.Text = DS.Tables("TPENERIMAANB").Rows(0).Item("PELANGGAN").ToString
                Me.txtFaktur.Text = DS.Tables("TPENERIMAANB").Rows(0).Item("NO_FAKTUR").ToString
                Me.txtTipeBayar.Text = DS.Tables("TPENERIMAANB").Rows(0).Item("TIPE_BAYAR").ToString
                Me.txtFakturPotNota.Text = DS.Tables("TPENERIMAANB").Rows(0).Item("FAKTUR_POT_NOTA").ToString
                Me.txtNoGiro.Text = DS.Tables("TPENERIMAANB").Rows(0).Item("NO_GIRO").ToString
                Me.txtFakturUM.Text = DS.Tables("TPENERIMAANB").Rows(0).Item("UANG_MUKA").ToString
                Me.txtKet.Text = DS.Tables("TPENERIMAANB").Rows(0).Item("KET").ToString

                Me.txtSaldo.Value = CDbl(DS.Tables("TPENERIMAANB").Rows(0).Item("SALDO_PIUTANG"))
                Me.txtPotHarga.Value = CDbl(DS.Tables("TPENERIMAANB").Rows(0).Item("DISC1"))
                Me.txtPotRetur.Value = CDbl(DS.Tables("TPENERIMAANB").Rows(0).Item("DISC2"))
                Me.txtPotRefund.Value = CDbl(DS.Tables("TPENERIMAANB").Rows(0).Item("DISC3"))
                Me.txtPotBB.Value = CDbl(DS.Tables("TPENERIMAANB").Rows(0).Item("DISC4"))
                Me.txtPotOngKirim.Value = CDbl(DS.Tables("TPENERIMAANB").Rows(0).Item("DISC5"))
                Me.txtDisc.Value = CDbl(DS.Tables("TPENERIMAANB").Rows(0).Item("DISC"))
                Me.txtBayar.Value = CDbl(DS.Tables("TPENERIMAANB").Rows(0).Item("BAYAR"))
                Me.txtBiaya.Value = CDbl(DS.Tables("TPENERIMAANB").Rows(0).Item("BIAYA"))

                ' An existing row is shown read-only, and bEdit tells the rest of the form that
                ' this row is being edited rather than created.
                Call ControlLocked(False)
                bEdit = True

                Me.txtNominalGiro.Visible = False
                Me.txtNominalUM.Visible = False

            Else
                Call ClearForm()
                Call ControlLocked(True)
                bEdit = False
            End If
        Catch ex As Exception
            ' Any failure from the query or a conversion is reported here and not rethrown, so the
            ' form stays open.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Private Sub txtPelanggan_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan.ButtonClick
        ' The customer prompt does nothing while the field is read-only, which matches the hidden
        ' buttons.
        If Me.txtPelanggan.Properties.ReadOnly Then Exit Sub
        Dim strSQL As String
        strSQL = "SELECT NAMA,KODE,AL1 FROM MPELANGGAN"
        If ShowPrompt("Prompt Pelanggan", strSQL, "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, _
                      False, New String() {"NAMA"}, _
                      New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.PELANGGAN, eJTrans.Master, "", "") Then
            ' Setting the text raises EditValueChanged, which then fills in the customer name.
            Me.txtPelanggan.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPelanggan.EditValueChanged
        ' Backslashes are doubled and single quotes are doubled before the code is put into the
        ' KODE filter. An unknown code gives an empty name.
        Me.txtNamaPelanggan.Text = GetFieldValue("MPELANGGAN", "KODE='" & Replace(Replace(Me.txtPelanggan.Text, "\", "\\"), "'", "''") & "'", "NAMA", "").ToString
    End Sub

End Class
