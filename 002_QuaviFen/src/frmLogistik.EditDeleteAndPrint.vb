' Handles the edit, save, delete and print actions of the logistics invoice form, along with its
' detail grid events. Edit and delete both first query TPENERIMAANB for receipts against the
' invoice number and stop if any exist. Edit also needs the invoice to pass bFakturLocked before
' the form switches into edit mode. Detail rows in TLOGISTIKB are deleted one at a time from the
' grid, and the header in TLOGISTIKA can be deleted only once none remain. Printing takes two
' steps: cmdCetak opens a centred options panel, then either print button copies the joined header
' and detail rows into FLOGISTIK under the current user and opens the report.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class frmLogistik
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Escapes text with the MySQL connector's helper so it can sit between the single quotes of
    ''' the hand-built SQL strings below; text box values and the user name pass through it before
    ''' being concatenated into SQL.
    ''' </summary>
    Private Function EscSql(ByVal vText As String) As String
        Return Global.MySql.Data.MySqlClient.MySqlHelper.EscapeString(vText)
    End Function

    Private Sub cmdUbah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUbah.Click
        Dim ds As New DataSet

        Dim vStr As String = ""

    ' Any receipt row for this invoice number blocks editing. Each receipt is listed in the
    ' message by its VOUCHER and TGL, one per line, with the date reparsed through CDate and shown
    ' as dd/MM/yyyy.
    ds = GetDataSet("TPENERIMAANB", "SELECT * FROM TPENERIMAANB WHERE NO_FAKTUR='" & EscSql(Me.txtFaktur.Text) & "'")
    If ds.Tables("TPENERIMAANB").Rows.Count > 0 Then
      For n As Integer = 0 To ds.Tables("TPENERIMAANB").Rows.Count - 1
        vStr = vStr & "VOUCHER : " & ds.Tables("TPENERIMAANB").Rows(n)("VOUCHER").ToString & " ,TGL : " & Format(CDate(ds.Tables("TPENERIMAANB").Rows(n)("TGL").ToString), "dd/MM/yyyy").ToString & " " & vbCrLf
      Next
      MsgBox("Transaksi '" & Me.txtFaktur.Text & "' tidak bisa di ubah karena sudah ada penerimaan." & vbCrLf & vStr, MsgBoxStyle.Information, "Pesan")
      Exit Sub
    End If

    ' Edit mode is entered only when bFakturLocked returns False, after LOCKED is called for the
    ' same invoice; otherwise the handler exits and the form stays in browse mode.
    If bFakturLocked(eJTrans.FakturPenjualan, Me.txtFaktur.Text) = False Then
      LOCKED(eJTrans.FakturPenjualan, Me.txtFaktur.Text)
    Else
      Exit Sub
    End If
    ' Switches to edit mode: bEdit is set, and the print, edit, delete and table buttons are
    ' disabled so no other action runs mid-edit. The invoice number is made read-only because
    ' every query here is keyed on it.
    setTombol(False)
    bEdit = True
    Me.cmdCetak.Enabled = False
    Me.cmdUbah.Enabled = False
    Me.cmdHapus.Enabled = False
    Me.cmdTabel.Enabled = False
    LockedControl(True)
    Me.txtFaktur.Properties.ReadOnly = True
    ' The sender's PELANGGAN_UMUM value from MPELANGGAN, treated as a Boolean, decides whether the
    ' sender name and address may be typed; when it is False they stay read-only. The receiver
    ' below follows the same rule.
    If GetFieldValue("MPELANGGAN", "KODE='" & EscSql(Me.txtPengirim.Text) & "'", "PELANGGAN_UMUM", "") Then
      Me.txtNamaPengirim.Properties.ReadOnly = False
      Me.txtAlamatPengirim.Properties.ReadOnly = False
    Else
      Me.txtNamaPengirim.Properties.ReadOnly = True
      Me.txtAlamatPengirim.Properties.ReadOnly = True
    End If

    If GetFieldValue("MPELANGGAN", "KODE='" & EscSql(Me.txtPenerima.Text) & "'", "PELANGGAN_UMUM", "") Then
      Me.txtNamaPenerima.Properties.ReadOnly = False
      Me.txtAlamatPenerima.Properties.ReadOnly = False
    Else
      Me.txtNamaPenerima.Properties.ReadOnly = True
      Me.txtAlamatPenerima.Properties.ReadOnly = True
    End If


    Me.txtRef.Focus()
    ' Stamps the header row with the current user and the current time, formatted as yyyy/MM/dd
    ' HH:mm:ss.
    ExecuteSQL("UPDATE TLOGISTIKA SET LAST_USER_PRINT='" & EscSql(sUserName) & "',LOE='" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "' WHERE NO_FAKTUR='" & EscSql(Me.txtFaktur.Text) & "'")
  End Sub

  ''' <summary>
  ''' Returns the buttons to browse state and unlocks the controls, then moves focus to the print
  ''' button.
  ''' </summary>
  Private Sub cmdSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSimpan.Click

    Me.cmdSimpan.Enabled = False
    Me.cmdCetak.Enabled = True
    Me.cmdTambah.Enabled = True
    Me.cmdTabel.Enabled = True
    Me.cmdHapus.Enabled = True
    LockedControl(False)
    Me.cmdCetak.Focus()

  End Sub

  Private Sub reLookNama_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles reLookNama.ButtonClick
    ' The item input dialog opens only from the grid's new-item row; existing rows are left alone.
    ' Every field is cleared and every number set to zero so nothing from the previous entry
    ' carries over.
    If Me.GridView1.IsNewItemRow(Me.GridView1.FocusedRowHandle) = False Then Exit Sub
    With frmLogistikInput
      .txtJenisBarang.Text = ""
      .txtKlp.Text = ""
      .txtKode.Text = ""
      .txtTracking.Text = ""
      .txtKetBarang.Text = ""
      .txtAWB_SMU.Text = ""
      .txtAWB_No.Text = ""
      .txtFlight.Text = ""
      .txtTglBerangkat.Text = ""
      .txtTujuan.Text = ""

      .txtColli.Value = 0
      .txtKG.Value = 0
      .txtVol.Value = 0
      .txtTarif.Value = 0
      .txtJumlah.Value = 0

      .ShowDialog()
    End With
  End Sub

  Private Sub GridView1_CustomColumnDisplayText(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
    ' Numbers rows by their data-source index: index 0 shows "1." and index 4 shows "5.". A
    ' negative index, as for a row not bound to the source, shows the view's RowCount instead.
    If e.Column.Name = "ROW_NO" Then
      If e.ListSourceRowIndex >= 0 Then
        e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
      Else
        e.DisplayText = GridView1.RowCount.ToString & "."
      End If
    End If
  End Sub

  Private Sub txtNamaPengirim_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNamaPengirim.EditValueChanged

  End Sub

  Private Sub GridView1_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles GridView1.FocusedColumnChanged
    ' Errors are ignored, so a missing previous column or an empty cell value simply ends the
    ' handler without a message.
    On Error Resume Next
    Select Case e.PrevFocusedColumn.FieldName
      Case "JENIS_BARANG"
        ' Leaving JENIS_BARANG empty pulls focus back to that column on any row. Only on the
        ' new-item row is the cleared input dialog then shown, in the same way as in reLookNama.
        If Me.GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "JENIS_BARANG").ToString = "" Then
          Me.GridView1.FocusedColumn = Me.GridView1.Columns("JENIS_BARANG")
          If Me.GridView1.IsNewItemRow(Me.GridView1.FocusedRowHandle) = False Then Exit Sub
          With frmLogistikInput
            .txtJenisBarang.Text = ""
            .txtKlp.Text = ""
            .txtKode.Text = ""
            .txtTracking.Text = ""
            .txtKetBarang.Text = ""
            .txtAWB_SMU.Text = ""
            .txtAWB_No.Text = ""
            .txtFlight.Text = ""
            .txtTglBerangkat.Text = ""
            .txtTujuan.Text = ""

            .txtColli.Value = 0
            .txtKG.Value = 0
            .txtVol.Value = 0
            .txtTarif.Value = 0
            .txtJumlah.Value = 0

            .ShowDialog()
          End With
        End If
    End Select
  End Sub

  Private Sub repDelete_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repDelete.ButtonClick
   ' A detail row can be deleted only while cmdSimpan is enabled, the grid has more than one row
   ' and the focused row is not the new-item row; the new-item branch does nothing.
   If cmdSimpan.Enabled = True Then
      If Me.GridView1.RowCount > 1 Then
        If Me.GridView1.IsNewItemRow(Me.GridView1.FocusedRowHandle) = True Then
        Else
          If MsgBox("Apakah anda yakin ingin menghapus barang ini?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian") = MsgBoxResult.Yes Then
            ' The row is matched by invoice number and RECNUM. The grid is reloaded before
            ' HitungTotal so the totals come from the remaining rows.
            sSQL = "DELETE FROM TLOGISTIKB WHERE NO_FAKTUR='" & EscSql(Me.txtFaktur.Text) & "' AND RECNUM='" & EscSql(GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "RECNUM").ToString) & "'"
            ExecuteSQL(sSQL)
            RefreshGrid(Me.txtFaktur.Text, "")
            HitungTotal()
          End If
        End If
      End If
    End If
  End Sub

  Private Sub cmdHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHapus.Click
    Dim ds As New DataSet
    Dim vStr As String = ""

    ' Same receipt check as for editing: any TPENERIMAANB row for the invoice blocks deletion and
    ' is listed by voucher and date.
    ds = GetDataSet("TPENERIMAANB", "SELECT * FROM TPENERIMAANB WHERE NO_FAKTUR='" & EscSql(Me.txtFaktur.Text) & "'")
    If ds.Tables("TPENERIMAANB").Rows.Count > 0 Then
      For n As Integer = 0 To ds.Tables("TPENERIMAANB").Rows.Count - 1
        vStr = vStr & "VOUCHER : " & ds.Tables("TPENERIMAANB").Rows(n)("VOUCHER").ToString & " ,TGL : " & Format(CDate(ds.Tables("TPENERIMAANB").Rows(n)("TGL").ToString), "dd/MM/yyyy").ToString & " " & vbCrLf
      Next
      MsgBox("Transaksi '" & Me.txtFaktur.Text & "' tidak bisa di hapus karena sudah ada penerimaan." & vbCrLf & vStr, MsgBoxStyle.Information, "Pesan")
      Exit Sub
    End If

    If MsgBox("No Faktur '" & Me.txtFaktur.Text & "' akan di hapus?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
      ' Even after confirmation, the header is kept while any TLOGISTIKB row still carries this
      ' invoice number, so the items must be removed first.
      If bValidFieldValue("TLOGISTIKB", "NO_FAKTUR='" & EscSql(Me.txtFaktur.Text) & "'") = True Then
        MsgBox("Hapus Barang dahulu.", MsgBoxStyle.Information, "Pesan")
        Exit Sub
      End If
      sSQL = "DELETE FROM TLOGISTIKA WHERE NO_FAKTUR='" & EscSql(Me.txtFaktur.Text) & "'"
      ExecuteSQL(sSQL)
      ' Once the header is deleted, the form is unlocked, the buttons are reset and all fields are
      ' cleared so the removed invoice no longer shows.
      LockedControl(False)
      setTombol(True)
      ClearForm()
      Me.cmdTambah.Focus()
    End If
  End Sub

  Private Sub cmdCetak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCetak.Click
    ' Printing needs at least one detail row in the grid.
    If Me.GridView1.RowCount < 1 Then
      MsgBox("Tidak ada detil yang bisa di cetak.", MsgBoxStyle.Information, "Message")
      Return

    End If
    ' Resets the paper choice to index 0, which the print handlers treat as the half continuous
    ' form, and shows only the media panel.
    Me.cboTipeKertas.SelectedIndex = 0
    Me.panelSN.Visible = False
    Me.panelMedia.Visible = True
    Me.panelTipeCetak.Visible = False
    ' Centres the panel on the form: an 800 by 600 form with a 300 by 200 panel places it at (250,
    ' 200).
    Me.PanelCetak.Location = New Point(Me.Width / 2 - Me.PanelCetak.Width / 2, Me.Height / 2 - Me.PanelCetak.Height / 2)
    Me.PanelCetak.Visible = True

  End Sub

  Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
    Dim vFaktur As String = txtFaktur.Text

    Me.PanelCetak.Visible = False
    Me.panelTipeCetak.Visible = True
    Me.panelMedia.Visible = False
    Me.panelSN.Visible = False
    Me.cmdCetak.Focus()
    ' Clears this user's earlier staging rows in FLOGISTIK first, so the UID filter passed to the
    ' report sees only the invoice being printed.
    ExecuteSQL("DELETE FROM FLOGISTIK WHERE UID='" & EscSql(sUserName) & "'")
    ' Copies header columns from TLOGISTIKA and detail columns from TLOGISTIKB into FLOGISTIK, one
    ' row per detail line; because of the inner join, an invoice with no details stages nothing.
    sSQL = "INSERT INTO FLOGISTIK(UID,NO_FAKTUR,REF,TGL,PENGIRIM,NPENGIRIM,AL_PENGIRIM,PENERIMA,NPENERIMA,AL_PENERIMA,KET,FORKLIFT,PACKING,ANGKUTAN,ADM,NETTO,ICETAK,KLP,KODE,TRACKING,NAMA,KET_NAMA,AWB_SMU,AWB_NO,FLIGHT,TGL_BERANGKAT,TUJUAN,NTUJUAN,COLLI,KG,VOL,TARIF,JUMLAH,RECNUM)" & vbCrLf
    sSQL = sSQL & "SELECT '" & EscSql(sUserName) & "' AS UID,A.NO_FAKTUR,A.REF,A.TGL,A.PENGIRIM,A.NPENGIRIM,A.AL_PENGIRIM,A.PENERIMA,A.NPENERIMA,A.AL_PENERIMA,A.KET,A.FORKLIFT,A.PACKING,A.ANGKUTAN,A.ADM,A.NETTO,A.ICETAK,B.KLP,B.KODE,B.TRACKING,B.NAMA,B.KET_NAMA,B.AWB_SMU,B.AWB_NO,B.FLIGHT,B.TGL_BERANGKAT,B.TUJUAN,B.NTUJUAN,B.COLLI,B.KG,B.VOL,B.TARIF,B.JUMLAH,B.RECNUM FROM TLOGISTIKA A INNER JOIN TLOGISTIKB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
    sSQL = sSQL & "WHERE A.NO_FAKTUR='" & EscSql(Me.txtFaktur.Text) & "' " & vbCrLf
    ExecuteSQL(sSQL)
    ' The report filter doubles single quotes itself instead of using EscSql, since it is a filter
    ' expression and not MySQL text.
    Dim vFilter As String = "[UID]='" & Replace(sUserName, "'", "''") & "' "
    ' vField and vValue pair by position. KOTA gets the system city, a comma, two spaces and the
    ' form date as dd-MM-yyyy. TERBILANG gets the total passed through TERBILANG, and the rest
    ' come from MSYSTEM settings and the user name.
    Dim vField() As String = {"KOTA", "TERBILANG", "FOOTER1", "FOOTER2", "KOP_BAWAH", "NAMA_PERUSAHAAN", "USER_NAME"}
    Dim vValue() As String = {GetFieldValue("MSYSTEM", "", "KOTA", "").ToString & ",  " & Me.dtTgl.DateTime.ToString("dd-MM-yyyy"), TERBILANG(Me.txtJumlah.Value), GetFieldValue("MSYSTEM", "", "FOOTER_LOGISTIK1", "").ToString, GetFieldValue("MSYSTEM", "", "FOOTER_LOGISTIK2", "").ToString, GetFieldValue("MSYSTEM", "", "KOP_BAWAH_LOGISTIK", "").ToString, GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString, sUserName}
   ' Paper index 0 maps to HalfContinousForm and any other index maps to FullContinousForm.
   ShowReportRibbon(Application.StartupPath & "\Report\FLOGISTIK.repx", vFilter, vField, vValue, "Print Faktur Logistik", False, True, "", "", Nothing, Nothing, eJTrans.Logistik, Me.txtFaktur.Text, False, 1, IIf(Me.cboTipeKertas.SelectedIndex = 0, eTipeKertas.HalfContinousForm, eTipeKertas.FullContinousForm), "", "", Nothing)


  End Sub

  ''' <summary>
  ''' Identical to SimpleButton1_Click except that the sixth ShowReportRibbon argument is True
  ''' instead of False.
  ''' </summary>
  Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
    Dim vFaktur As String = txtFaktur.Text

    Me.PanelCetak.Visible = False
    Me.panelTipeCetak.Visible = True
    Me.panelMedia.Visible = False
    Me.panelSN.Visible = False
    Me.cmdCetak.Focus()
    ExecuteSQL("DELETE FROM FLOGISTIK WHERE UID='" & EscSql(sUserName) & "'")
    sSQL = "INSERT INTO FLOGISTIK(UID,NO_FAKTUR,REF,TGL,PENGIRIM,NPENGIRIM,AL_PENGIRIM,PENERIMA,NPENERIMA,AL_PENERIMA,KET,FORKLIFT,PACKING,ANGKUTAN,ADM,NETTO,ICETAK,KLP,KODE,TRACKING,NAMA,KET_NAMA,AWB_SMU,AWB_NO,FLIGHT,TGL_BERANGKAT,TUJUAN,NTUJUAN,COLLI,KG,VOL,TARIF,JUMLAH,RECNUM)" & vbCrLf
    sSQL = sSQL & "SELECT '" & EscSql(sUserName) & "' AS UID,A.NO_FAKTUR,A.REF,A.TGL,A.PENGIRIM,A.NPENGIRIM,A.AL_PENGIRIM,A.PENERIMA,A.NPENERIMA,A.AL_PENERIMA,A.KET,A.FORKLIFT,A.PACKING,A.ANGKUTAN,A.ADM,A.NETTO,A.ICETAK,B.KLP,B.KODE,B.TRACKING,B.NAMA,B.KET_NAMA,B.AWB_SMU,B.AWB_NO,B.FLIGHT,B.TGL_BERANGKAT,B.TUJUAN,B.NTUJUAN,B.COLLI,B.KG,B.VOL,B.TARIF,B.JUMLAH,B.RECNUM FROM TLOGISTIKA A INNER JOIN TLOGISTIKB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
    sSQL = sSQL & "WHERE A.NO_FAKTUR='" & EscSql(Me.txtFaktur.Text) & "' " & vbCrLf
    ExecuteSQL(sSQL)
    Dim vFilter As String = "[UID]='" & Replace(sUserName, "'", "''") & "' "
    Dim vField() As String = {"KOTA", "TERBILANG", "FOOTER1", "FOOTER2", "KOP_BAWAH", "NAMA_PERUSAHAAN", "USER_NAME"}
    Dim vValue() As String = {GetFieldValue("MSYSTEM", "", "KOTA", "").ToString & ",  " & Me.dtTgl.DateTime.ToString("dd-MM-yyyy"), TERBILANG(Me.txtJumlah.Value), GetFieldValue("MSYSTEM", "", "FOOTER_LOGISTIK1", "").ToString, GetFieldValue("MSYSTEM", "", "FOOTER_LOGISTIK2", "").ToString, GetFieldValue("MSYSTEM", "", "KOP_BAWAH_LOGISTIK", "").ToString, GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString, sUserName}
    ShowReportRibbon(Application.StartupPath & "\Report\FLOGISTIK.repx", vFilter, vField, vValue, "Print Faktur Logistik", True, True, "", "", Nothing, Nothing, eJTrans.Logistik, Me.txtFaktur.Text, False, 1, IIf(Me.cboTipeKertas.SelectedIndex = 0, eTipeKertas.HalfContinousForm, eTipeKertas.FullContinousForm), "", "", Nothing)


  End Sub

End Class
