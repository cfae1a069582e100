' Loads and edits a single payment-detail row of TPEMBAYARANB that belongs to the voucher open in
' frmPembayaran. On load, RefreshData looks up the row whose RECNUM equals sRecordNumber. If the
' row exists, its values fill the editors and the lookups are locked (edit mode). If not, the form
' is cleared and unlocked (new entry), with bEdit recording which mode applies. The supplier and
' invoice buttons open ShowPrompt and read the chosen row back from the shared sValues array.
' Closing the form refreshes the parent grid.
Imports BELREVEX.CELLULAR
Imports QuaviFen.ModuleProject.eJTrans
Imports MySql.Data.MySqlClient

Partial Public Class frmPembayaranDetil
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub frmPembayaranDetil_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Focus goes to the supplier code every time the form is activated, not only on first
        ' display.
        txtSupp.Focus()
    End Sub

    Private Sub frmPembayaranDetil_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The parent grid is reloaded for its current voucher on every close, including an Escape
        ' close.
        frmPembayaran.RefreshGrid(frmPembayaran.txtVoucher.Text)
        frmPembayaran.grdGrid.Focus()
    End Sub

    Private Sub frmPembayaranDetil_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form without saving, and FormClosed still refreshes the parent grid.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmPembayaranDetil_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both buttons take their images from the main form's shared toolbar image list.
        cmdSimpan.ImageList = frmUtama.ToolbarImageList2
        cmdSimpan.ImageIndex = 6

        cmdKeluar.ImageList = frmUtama.ToolbarImageList2
        cmdKeluar.ImageIndex = 7

        ' RefreshData must run after the button setup, because it decides between edit mode and
        ' new-entry mode.
        RefreshData()
    End Sub

    ''' <summary>
    ''' Resets the editable fields for a new entry; numeric editors go to 0 and text editors to an
    ''' empty string.
    ''' </summary>
    Private Sub ClearForm()
        txtSupp.Text = ""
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
        txtSaldoTipeBayar.Value = 0
    End Sub

    ''' <summary>
    ''' Despite its name, True makes the fields editable and shows their lookup buttons, while False
    ''' makes them read-only and hides the buttons. Keterangan and the save button stay enabled in
    ''' both cases, and Saldo and Disc stay disabled.
    ''' </summary>
    Private Sub ControlLocked(ByVal blocked As Boolean)
        txtSupp.Properties.ReadOnly = Not blocked
        txtSupp.Properties.Buttons(0).Visible = blocked

        txtFaktur.Properties.ReadOnly = Not blocked
        txtFaktur.Properties.Buttons(0).Visible = blocked

        txtTipeBayar.Properties.ReadOnly = Not blocked
        txtTipeBayar.Properties.Buttons(0).Visible = blocked

        txtFakturPotNota.Properties.ReadOnly = Not blocked
        txtFakturPotNota.Properties.Buttons(0).Visible = blocked

        txtNoGiro.Properties.ReadOnly = Not blocked
        txtNoGiro.Properties.Buttons(0).Visible = blocked
        ' The nominal editors are made visible on every call; for an existing row, RefreshData
        ' hides them again afterwards.
        txtNominalGiro.Visible = True

        txtFakturUM.Properties.ReadOnly = Not blocked
        txtFakturUM.Properties.Buttons(0).Visible = blocked
        txtNominalUM.Visible = True

        txtKet.Enabled = True
        txtSaldo.Enabled = False
        txtDisc.Enabled = False
        txtBayar.Properties.ReadOnly = Not blocked
        txtBiaya.Properties.ReadOnly = Not blocked
        txtPotHarga.Properties.ReadOnly = Not blocked
        txtPotRetur.Properties.ReadOnly = Not blocked
        txtPotRefund.Properties.ReadOnly = Not blocked
        txtPotBB.Properties.ReadOnly = Not blocked
        txtPotOngKirim.Properties.ReadOnly = Not blocked

        cmdSimpan.Enabled = True
        ' SimpleButton1 is enabled only in new-entry mode.
        SimpleButton1.Enabled = blocked
    End Sub

    Private Sub RefreshData()
        Dim dsRefreshData As DataSet

        Try
            sSQL = "SELECT * FROM TPEMBAYARANB "
            If sRecordNumber = "" Then
                ' "WHERE 1=0" returns an empty TPEMBAYARANB table, so the row-count check below
                ' falls into the new-entry branch.
                sSQL += "WHERE 1=0"
            Else
                ' sRecordNumber is inserted unquoted, so it must be a numeric RECNUM.
                sSQL += "WHERE(RECNUM = " & sRecordNumber & ")"
            End If

            dsRefreshData = New DataSet
            dsRefreshData = GetDataSet("TPEMBAYARANB", sSQL)

            ' The row count alone chooses the mode: one row means edit, zero rows means new entry.
            If dsRefreshData.Tables("TPEMBAYARANB").Rows.Count > 0 Then

                txtSupp.Text = dsRefreshData.Tables("TPEMBAYARANB").Rows(0).Item("SUPP").ToString
                txtFaktur.Text = dsRefreshData.Tables("TPEMBAYARANB").Rows(0).Item("NO_FAKTUR").ToString
                txtTipeBayar.Text = dsRefreshData.Tables("TPEMBAYARANB").Rows(0).Item("TIPE_BAYAR").ToString
                txtFakturPotNota.Text = dsRefreshData.Tables("TPEMBAYARANB").Rows(0).Item("FAKTUR_POT_NOTA").ToString
                txtNoGiro.Text = dsRefreshData.Tables("TPEMBAYARANB").Rows(0).Item("NO_GIRO").ToString
                txtFakturUM.Text = dsRefreshData.Tables("TPEMBAYARANB").Rows(0).Item("UANG_MUKA").ToString
                txtKet.Text = dsRefreshData.Tables("TPEMBAYARANB").Rows(0).Item("KET").ToString
                ' CDbl throws on a DBNull column. The Catch then shows the message, leaving the
                ' fields above already filled.
                txtSaldo.Value = CDbl(dsRefreshData.Tables("TPEMBAYARANB").Rows(0).Item("SALDO_HUTANG"))
                txtPotHarga.Value = CDbl(dsRefreshData.Tables("TPEMBAYARANB").Rows(0).Item("DISC1"))
                txtPotRetur.Value = CDbl(dsRefreshData.Tables("TPEMBAYARANB").Rows(0).Item("DISC2"))
                txtPotRefund.Value = CDbl(dsRefreshData.Tables("TPEMBAYARANB").Rows(0).Item("DISC3"))
                txtPotBB.Value = CDbl(dsRefreshData.Tables("TPEMBAYARANB").Rows(0).Item("DISC4"))
                txtPotOngKirim.Value = CDbl(dsRefreshData.Tables("TPEMBAYARANB").Rows(0).Item("DISC5"))
                txtDisc.Value = CDbl(dsRefreshData.Tables("TPEMBAYARANB").Rows(0).Item("DISC"))
                txtBayar.Value = CDbl(dsRefreshData.Tables("TPEMBAYARANB").Rows(0).Item("BAYAR"))
                txtBiaya.Value = CDbl(dsRefreshData.Tables("TPEMBAYARANB").Rows(0).Item("BIAYA"))
                ' Existing rows are opened with their lookups read-only and their amounts locked.
                Call ControlLocked(False)
                bEdit = True
                ' These editors are hidden after ControlLocked because that call always makes them
                ' visible.
                txtNominalGiro.Visible = False
                txtNominalUM.Visible = False

            Else
                Call ClearForm()
                Call ControlLocked(True)
                bEdit = False
            End If

        Catch ex As Exception
            ' Any failure while querying or filling the form is shown as a critical message box,
            ' and the form stays open.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Private Sub txtSupp_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp.ButtonClick
        ' This guard blocks the lookup while the field is read-only in edit mode.
        If txtSupp.Properties.ReadOnly Then Exit Sub
        If Not ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.SUPPLIER, Master, "", "") Then
        Else
            ' The prompt's columns are NAMA, KODE, AL1, so index 1 is the supplier code.
            txtSupp.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSupp.EditValueChanged
        ' This runs on every change, including the assignments made by RefreshData and ClearForm.
        ' A code with no match shows the "" default as the name.
        txtNamaSupp.Text = GetFieldValue("MSUPPLIER", "KODE='" & MySqlHelper.EscapeString(txtSupp.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtFaktur_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur.ButtonClick
        If txtFaktur.Properties.ReadOnly Then Exit Sub
        ' Lists every open document of the chosen supplier with its remaining balance. Each branch
        ' adds up the DISC, BAYAR and BIAYA already recorded in TPEMBAYARANB for that invoice.
        ' SALDO is then (NETTO-DISC)-BAYAR+BIAYA; for example, NETTO 1,000,000 with DISC 50,000,
        ' BAYAR 900,000 and BIAYA 0 gives 50,000.
        sSQL = "SELECT TBA.NO_FAKTUR,TBA.REF,TBA.NSUPPLIER,DATE_FORMAT(TBA.TGL,'%d/%m/%Y') AS TGL,DATE_FORMAT(TBA.JTGL,'%d/%m/%Y') AS JTGL,(TBA.NETTO-TBA.DISC)-TBA.BAYAR + TBA.BIAYA AS SALDO FROM (" & vbCrLf
        ' With multiple stores, rows are limited to one branch: the parent form's store field when
        ' bAdaToko is set, otherwise sToko.
        sSQL += "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO,SUM(IFNULL(B.DISC,0)) AS DISC,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.BIAYA,0)) AS BIAYA,MSUPPLIER.NAMA AS NSUPPLIER FROM TBELIA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE LEFT JOIN TPEMBAYARANB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko, "A.CABANG='" & MySqlHelper.EscapeString(CStr(IIf(bAdaToko, frmPembayaran.txtToko.Text, sToko))) & "' AND ", "") & " A.SUPP='" & MySqlHelper.EscapeString(txtSupp.Text) & "'" & vbCrLf
        sSQL += "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO" & vbCrLf
        sSQL += "UNION ALL" & vbCrLf
        ' The opening-balance branch puts SALDO in the NETTO position. UNION takes its column
        ' names from the first SELECT, so TBA.NETTO holds SALDO for these rows.
        sSQL += "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.SALDO,SUM(IFNULL(B.DISC,0)) AS DISC,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.BIAYA,0)) AS BIAYA,MSUPPLIER.NAMA AS NSUPPLIER FROM THUTANGDAGANGAWAL A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE LEFT JOIN TPEMBAYARANB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko, "A.CABANG='" & MySqlHelper.EscapeString(CStr(IIf(bAdaToko, frmPembayaran.txtToko.Text, sToko))) & "' AND ", "") & " A.SUPP='" & MySqlHelper.EscapeString(txtSupp.Text) & "'" & vbCrLf
        sSQL += "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.SALDO" & vbCrLf
        sSQL += "UNION ALL" & vbCrLf
        sSQL += "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO,SUM(IFNULL(B.DISC,0)) AS DISC,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.BIAYA,0)) AS BIAYA,MSUPPLIER.NAMA AS NSUPPLIER FROM TTERIMARETURA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE LEFT JOIN TPEMBAYARANB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko, "A.CABANG='" & MySqlHelper.EscapeString(CStr(IIf(bAdaToko, frmPembayaran.txtToko.Text, sToko))) & "' AND ", "") & " A.SUPP='" & MySqlHelper.EscapeString(txtSupp.Text) & "'" & vbCrLf
        sSQL += "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO" & vbCrLf
        ' Only these two versions also list second-type return receipts. For those rows TGL
        ' doubles as the due date, and only rows with positive NETTO are included.
        If sVersi = eVersi.Gold_KGG Or sVersi = eVersi.Platinum_Khanza Then
            sSQL += "UNION ALL" & vbCrLf
            sSQL += "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.TGL AS JTGL,A.NETTO,SUM(IFNULL(B.DISC,0)) AS DISC,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.BIAYA,0)) AS BIAYA,MSUPPLIER.NAMA AS NSUPPLIER FROM TTERIMARETUR2A A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE LEFT JOIN TPEMBAYARANB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko, "A.CABANG='" & MySqlHelper.EscapeString(CStr(IIf(bAdaToko, frmPembayaran.txtToko.Text, sToko))) & "' AND ", "") & " A.SUPP='" & MySqlHelper.EscapeString(txtSupp.Text) & "' AND A.NETTO>0" & vbCrLf
            sSQL += "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.NETTO" & vbCrLf
        End If
        ' Fully settled documents, whose balance is exactly 0, are left out. Overpaid ones with a
        ' negative balance still appear.
        sSQL += ") TBA WHERE ((TBA.NETTO-TBA.DISC)-TBA.BAYAR + TBA.BIAYA) <> 0 " & vbCrLf
        ' The prompt's columns follow the SELECT order, so sValues(0) is NO_FAKTUR and sValues(5)
        ' is the computed SALDO.
        If ShowPrompt("Prompt Faktur", sSQL, "TBELIA", New String() {"No. Faktur", "Ref.", "Supplier", "Tanggal", "Jatuh Tempo", "Saldo"}, True, New String() {"JTGL"}, New Integer() {150, 150, 150, 100, 150, 100}, New Boolean() {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, Master, "", "") Then
            txtFaktur.Text = sValues(0)
            ' The balance is taken from the prompt row as it stood when the list was queried.
            txtSaldo.Value = CDbl(sValues(5))
        End If
    End Sub

End Class
