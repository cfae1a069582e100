' Records one billing line, a customer plus one of that customer's invoices with a non-zero
' remaining balance, into TTAGIHANB. The line is filed under the voucher number shown on
' frmTagihanCollector, and that form's grid is refreshed afterwards. On load, RefreshData uses
' sRecordNumber to choose the mode: an empty value gives a blank, editable form, and any other
' value shows the stored customer and invoice as read-only and sets bEdit. Customers and invoices
' are picked through ShowPrompt queries or typed and checked against the tables. Typed text is
' passed through SqlText before it is placed inside SQL string literals.
Imports BELREVEX.CELLULAR
Imports BELREVEX.Common
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports System.Drawing.Printing
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Public Class frmTagihanInput
    ''' <summary>
    ''' True once RefreshData has loaded an existing TTAGIHANB row; SimpanData runs its INSERT only
    ''' while this is False.
    ''' </summary>
    Dim bEdit As Boolean = False
#Region "Pengaturan Form"
    ''' <summary>
    ''' Activated fires whenever the form regains focus, not only on first display, so the cursor
    ''' goes back to the customer editor each time.
    ''' </summary>
    Private Sub frmTagihanInput_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        txtPelanggan.Focus()
    End Sub
    Private Sub frmTagihanInput_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    End Sub
    Private Sub frmTagihanInput_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    Private Sub frmTagihanInput_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The toolbar icons are shared from frmUtama's image list, so both buttons use the same
        ' images as the main toolbar.
        cmdSimpan.ImageList = frmUtama.ToolbarImageList2
        cmdSimpan.ImageIndex = 6
        cmdKeluar.ImageList = frmUtama.ToolbarImageList2
        cmdKeluar.ImageIndex = 7
        ' RefreshData must run last in Load because it decides between the blank and the read-only
        ' mode.
        Call RefreshData()
    End Sub
    Private Sub ClearForm()
        txtPelanggan.Text = ""
        txtFaktur.Text = ""
        dtTgl.Text = ""
        txtRef.Text = ""
        txtSaldo.Value = 0
    End Sub
    ''' <summary>
    ''' The parameter works inverted: ControlLocked(True) makes the customer and invoice editors
    ''' editable, and False makes them read-only. The picker and key handlers check ReadOnly first
    ''' and do nothing when it is set. The saldo editor is never typed into because it is filled
    ''' only from invoice lookups.
    ''' </summary>
    Private Sub ControlLocked(ByVal blocked As Boolean)
        txtPelanggan.Properties.ReadOnly = Not blocked
        txtFaktur.Properties.ReadOnly = Not blocked
        txtSaldo.Properties.ReadOnly = True
        cmdSimpan.Enabled = True
    End Sub
    ''' <summary>
    ''' Doubles backslashes and single quotes so text can sit inside a quoted SQL literal, e.g.
    ''' O'Neil becomes O''Neil and a\b becomes a\\b; Nothing becomes an empty string.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function
#End Region
#Region "Pengaturan Data Grid"
    Private Sub RefreshData()
        Try
            sSQL = "SELECT * FROM TTAGIHANB "
            ' With no record number, WHERE 1=0 returns an empty table, which sends the code into
            ' the blank-form branch.
            If sRecordNumber = "" Then
                sSQL += "WHERE 1=0"
            Else
                sSQL &= "WHERE(RECNUM = " & sRecordNumber & ")"
            End If
            Dim ds As DataSet = New DataSet
            ds = GetDataSet("TTAGIHANB", sSQL)
            ' A found row fills only customer and invoice, then locks both and switches to edit
            ' mode; no row clears the form and unlocks it for a new entry.
            If ds.Tables("TTAGIHANB").Rows.Count > 0 Then
                txtPelanggan.Text = ds.Tables("TTAGIHANB").Rows(0)("PELANGGAN").ToString
                txtFaktur.Text = ds.Tables("TTAGIHANB").Rows(0)("NO_FAKTUR").ToString
                ControlLocked(False)
                bEdit = True
            Else
                ClearForm()
                ControlLocked(True)
                bEdit = False
            End If
        Catch ex As System.Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
    'Pilih Pelanggan
    Private Sub txtPelanggan_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan.ButtonClick
        If txtPelanggan.Properties.ReadOnly Then Exit Sub
        ' The customer list is limited to rows whose KLP equals the region text on
        ' frmTagihanCollector, so that form must already be filled when this one is used.
        If (ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN WHERE KLP='" & SqlText(frmTagihanCollector.txtWilayah.Text) & "' ", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.PELANGGAN, eJTrans.Master, "", "")) = True Then
            ' The chosen row is read from sValues in SELECT column order (NAMA, KODE, AL1), so
            ' index 1 is the customer code.
            txtPelanggan.Text = sValues(1)
        End If
    End Sub
    Private Sub txtPelanggan_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan.EditValueChanged
        ' Any change of the code, typed or picked, refreshes the displayed name; an unknown code
        ' yields the empty default.
        txtNamaPelanggan.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan.Text) & "'", "NAMA", "").ToString
    End Sub
    Private Sub txtPelanggan_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan.KeyDown
        If txtPelanggan.Properties.ReadOnly Then Exit Sub
        If e.KeyCode = Keys.Enter Then
            ' Enter on an empty or unknown code opens the picker. A code found in MPELANGGAN moves
            ' focus on to the invoice editor. F1 always opens the picker.
            If txtPelanggan.Text = "" Or bValidFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan.Text) & "'") = False Then
                If (ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN WHERE KLP='" & SqlText(frmTagihanCollector.txtWilayah.Text) & "'", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.PELANGGAN, eJTrans.Master, "", "")) = True Then
                    txtPelanggan.Text = sValues(1)
                End If
            Else
                txtFaktur.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If (ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN WHERE KLP='" & SqlText(frmTagihanCollector.txtWilayah.Text) & "'", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.PELANGGAN, eJTrans.Master, "", "")) = True Then
                txtPelanggan.Text = sValues(1)
            End If
        End If
    End Sub
    Private Sub txtFaktur_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur.ButtonClick
        If txtFaktur.Properties.ReadOnly Then Exit Sub
        ' Remaining balance is NETTO minus (BAYAR - DISC + BIAYA) from the joined payment row, or
        ' NETTO when no payment row exists. For example, NETTO 1000 with BAYAR 600, DISC 50 and
        ' BIAYA 20 leaves 1000 - 570 = 430. Rows where this is zero are excluded. Only TJUALA rows
        ' with JFORM=1 for the current customer are listed.
        sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.NETTO," & _
               "A.NETTO-IFNULL(D.BAYAR-D.DISC+D.BIAYA,0) AS SISA,A.ICETAK " & _
               "FROM TJUALA A " & _
               "LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & _
               "LEFT JOIN TPENERIMAANB D ON A.NO_FAKTUR=D.NO_FAKTUR " & _
               "WHERE A.NETTO-IFNULL(D.BAYAR-D.DISC+D.BIAYA,0)<>0 AND A.JFORM=1 AND A.PELANGGAN='" & SqlText(txtPelanggan.Text) & "' " & vbCrLf
        ' Both halves of the UNION ALL return the same seven columns in the same order. The second
        ' half puts SALDO in the NETTO position and turns a null ICETAK into 0.
        sSQL &= "UNION ALL" & vbCrLf

        sSQL &= "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.SALDO AS NETTO," & _
                "A.SALDO-IFNULL(D.BAYAR-D.DISC+D.BIAYA,0) AS SISA,IFNULL(A.ICETAK,0) AS ICETAK " & _
                "FROM TPIUTANGDAGANGAWAL A " & _
                "LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & _
                "LEFT JOIN TPENERIMAANB D ON A.NO_FAKTUR=D.NO_FAKTUR " & _
                "WHERE A.SALDO-IFNULL(D.BAYAR-D.DISC+D.BIAYA,0)<>0 AND A.PELANGGAN='" & SqlText(txtPelanggan.Text) & "' " & vbCrLf

        ' IIf here just yields bAdaToko unchanged. Results are ordered by BUKTI descending, and
        ' the width and header arrays line up one-to-one with the seven columns.
        If (ShowPrompt("Prompt Penjualan", sSQL, "TJUALA", _
                         New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto", "Sisa Saldo", "Cetak"}, _
                         IIf(bAdaToko = False, False, True), New String() {"BUKTI DESC"}, _
                         New Integer() {150, 100, 100, 200, 100, 100, 60}, _
                         New Boolean() {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "")) = True Then
            ' sValues indexes follow the SELECT list: 0 BUKTI, 1 REF, 2 TGL as a dd/mm/yyyy
            ' string, 5 SISA.
            txtFaktur.Text = sValues(0)
            ' The date string goes into the DateTime property through Visual Basic's implicit
            ' String-to-Date conversion.
            dtTgl.DateTime = sValues(2)
            txtRef.Text = sValues(1)
            ' Date, ref and saldo are set after the invoice number, so they replace whatever
            ' txtFaktur_EditValueChanged may have loaded. The saldo therefore ends as the
            ' remaining balance.
            txtSaldo.Value = CDbl(sValues(5))
        End If
    End Sub
    Private Sub txtFaktur_EditValueChanged(sender As Object, e As EventArgs) Handles txtFaktur.EditValueChanged
        ' Only TJUALA is consulted here, so an invoice found only in TPIUTANGDAGANGAWAL leaves
        ' date, ref and saldo untouched. For a TJUALA invoice, saldo gets the full NETTO, not the
        ' remaining amount.
        If bValidFieldValue("TJUALA", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'") = True Then
            dtTgl.DateTime = GetFieldValue("TJUALA", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'", "TGL", "").ToString
            txtRef.Text = GetFieldValue("TJUALA", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'", "REF", "").ToString
            txtSaldo.Text = CDbl(GetFieldValue("TJUALA", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'", "NETTO", ""))
        End If
    End Sub
    'txtFaktur
    Private Sub txtFaktur_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur.KeyDown
        If txtFaktur.Properties.ReadOnly Then Exit Sub
        If e.KeyCode = Keys.Enter Then
            ' IIf evaluates all of its arguments, so every lookup runs on each Enter. The net test
            ' is whether the number exists in TJUALA or else in TPIUTANGDAGANGAWAL. An empty or
            ' unmatched number opens the picker; a matched one saves at once.
            If txtFaktur.Text = "" Or Not IIf(bValidFieldValue("TJUALA", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'") = True, bValidFieldValue("TJUALA", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'"), bValidFieldValue("TPIUTANGDAGANGAWAL", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'")) Then
                If txtFaktur.Properties.ReadOnly Then Exit Sub
                sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.NETTO," & _
                      "A.NETTO-IFNULL(D.BAYAR-D.DISC+D.BIAYA,0) AS SISA,A.ICETAK " & _
                      "FROM TJUALA A " & _
                      "LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & _
                      "LEFT JOIN TPENERIMAANB D ON A.NO_FAKTUR=D.NO_FAKTUR " & _
                      "WHERE A.NETTO-IFNULL(D.BAYAR-D.DISC+D.BIAYA,0)<>0 AND A.JFORM=1 AND A.PELANGGAN='" & SqlText(txtPelanggan.Text) & "' " & vbCrLf
                sSQL &= "UNION ALL" & vbCrLf

                sSQL &= "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.SALDO AS NETTO," & _
                        "A.SALDO-IFNULL(D.BAYAR-D.DISC+D.BIAYA,0) AS SISA,IFNULL(A.ICETAK,0) AS ICETAK " & _
                        "FROM TPIUTANGDAGANGAWAL A " & _
                        "LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & _
                        "LEFT JOIN TPENERIMAANB D ON A.NO_FAKTUR=D.NO_FAKTUR " & _
                        "WHERE A.SALDO-IFNULL(D.BAYAR-D.DISC+D.BIAYA,0)<>0 AND A.PELANGGAN='" & SqlText(txtPelanggan.Text) & "' " & vbCrLf
                If (ShowPrompt("Prompt Penjualan", sSQL, "TJUALA", _
                               New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto", "Sisa Saldo", "Cetak"}, _
                               IIf(bAdaToko = False, False, True), New String() {"BUKTI DESC"}, _
                               New Integer() {150, 100, 100, 200, 100, 100, 60}, _
                               New Boolean() {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "")) = True Then
                    txtFaktur.Text = sValues(0)
                    dtTgl.DateTime = sValues(2)
                    txtRef.Text = sValues(1)
                    txtSaldo.Value = CDbl(sValues(5))
                End If
            Else
                ' Enter on a valid invoice saves straight away, so keyboard entry runs customer,
                ' Enter, invoice, Enter.
                SimpanData()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 opens the same invoice picker whatever the editor currently holds.
            If txtFaktur.Properties.ReadOnly Then Exit Sub
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.NETTO," & _
                      "A.NETTO-IFNULL(D.BAYAR-D.DISC+D.BIAYA,0) AS SISA,A.ICETAK " & _
                      "FROM TJUALA A " & _
                      "LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & _
                      "LEFT JOIN TPENERIMAANB D ON A.NO_FAKTUR=D.NO_FAKTUR " & _
                      "WHERE A.NETTO-IFNULL(D.BAYAR-D.DISC+D.BIAYA,0)<>0 AND A.JFORM=1 AND A.PELANGGAN='" & SqlText(txtPelanggan.Text) & "' " & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf

            sSQL &= "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.SALDO AS NETTO," & _
                    "A.SALDO-IFNULL(D.BAYAR-D.DISC+D.BIAYA,0) AS SISA,IFNULL(A.ICETAK,0) AS ICETAK " & _
                    "FROM TPIUTANGDAGANGAWAL A " & _
                    "LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & _
                    "LEFT JOIN TPENERIMAANB D ON A.NO_FAKTUR=D.NO_FAKTUR " & _
                    "WHERE A.SALDO-IFNULL(D.BAYAR-D.DISC+D.BIAYA,0)<>0 AND A.PELANGGAN='" & SqlText(txtPelanggan.Text) & "' " & vbCrLf
            If (ShowPrompt("Prompt Penjualan", sSQL, "TJUALA", _
                               New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto", "Sisa Saldo", "Cetak"}, _
                               IIf(bAdaToko = False, False, True), New String() {"BUKTI DESC"}, _
                               New Integer() {150, 100, 100, 200, 100, 100, 60}, _
                               New Boolean() {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "")) = True Then
                txtFaktur.Text = sValues(0)
                dtTgl.DateTime = sValues(2)
                txtRef.Text = sValues(1)
                txtSaldo.Value = CDbl(sValues(5))
            End If
        End If
    End Sub
    Private Sub cmdSimpan_Click(sender As Object, e As EventArgs) Handles cmdSimpan.Click
        SimpanData()
    End Sub
    ''' <summary>
    ''' Both customer and invoice must be non-empty; otherwise focus moves to the empty editor and
    ''' nothing is written.
    ''' </summary>
    Private Sub SimpanData()
        If txtPelanggan.Text = "" Then
            MsgBox("Pelanggan tidak boleh kosong.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Pesan")
            txtPelanggan.Focus()
            Exit Sub
        End If
        If txtFaktur.Text = "" Then
            MsgBox("Faktur tidak boleh kosong.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Pesan")
            txtFaktur.Focus()
            Exit Sub
        End If
        If bEdit Then

        Else
            ' NO_FAKTUR receives the voucher number from frmTagihanCollector, while the chosen
            ' invoice goes into FAKTUR.
            sSQL = "INSERT INTO TTAGIHANB(NO_FAKTUR,PELANGGAN,NAMA,FAKTUR,TGL,REF,SALDO) VALUES ("
            ' The date is written as yyyy/MM/dd HH:mm:ss. Saldo uses the invariant culture so a
            ' value like 1234.5 keeps its decimal point even under a comma-decimal regional
            ' setting.
            sSQL &= "'" & SqlText(frmTagihanCollector.txtVoucher.Text) & "','" & SqlText(txtPelanggan.Text) & "','" & SqlText(txtNamaPelanggan.Text) & "','" & SqlText(txtFaktur.Text) & "','" & Format(dtTgl.DateTime, "yyyy/MM/dd HH:mm:ss") & "','" & SqlText(txtRef.Text) & "'," & txtSaldo.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
            ExecuteSQL(sSQL)
        End If
        ' After a save the form is cleared for the next line, and the collector form's grid
        ' reloads the lines for the same voucher.
        ClearForm()
        txtPelanggan.Focus()
        frmTagihanCollector.RefreshGrid(frmTagihanCollector.txtVoucher.Text)
    End Sub
    Private Sub cmdKeluar_Click(sender As Object, e As EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Fills LGRIDFAKTUR with the customer's outstanding invoices and opens frmGridFaktur over
    ''' them. The customer code must be non-empty and present in MPELANGGAN first.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        If txtPelanggan.Text = "" Then
            ' Style 0 + 64 is OK-only with the information icon.
            MsgBox("Pilih Pelanggan dahulu", 0 + 64, Nothing)
            txtPelanggan.Focus()
        ElseIf bValidFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan.Text) & "'") = False Then
            MsgBox("Salah pengisian di kolom pelanggan", 0 + 64, Nothing)
            txtPelanggan.Focus()
        Else
            Try
                ' Only rows tagged with the current RANDOM_ID are deleted, so each click rebuilds
                ' that id's set from scratch instead of adding duplicates.
                ExecuteSQL("DELETE FROM LGRIDFAKTUR WHERE RANDOM_ID='" & RANDOM_ID & "'")
                sSQL = "INSERT INTO LGRIDFAKTUR(NO_FAKTUR,REF,TGL,JTGL,SALDO,BAYAR,CENTANG,RANDOM_ID)" & vbCrLf
                ' SALDO and BAYAR both start at the remaining balance, worked out as in the
                ' invoice picker, and CENTANG starts at 0 for every row.
                sSQL &= "SELECT A.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.JTGL AS JTGL,A.NETTO-IFNULL(D.BAYAR-D.DISC+D.BIAYA,0) AS SALDO,A.NETTO-IFNULL(D.BAYAR-D.DISC+D.BIAYA,0) AS BAYAR,0 AS CENTANG,'" & RANDOM_ID & "' AS RANDOM_ID " & _
                        "FROM TJUALA A " & _
                        "LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & _
                        "LEFT JOIN TPENERIMAANB D ON A.NO_FAKTUR=D.NO_FAKTUR " & _
                        "WHERE A.NETTO-IFNULL(D.BAYAR-D.DISC+D.BIAYA,0)<>0 AND A.JFORM=1 AND A.PELANGGAN='" & SqlText(txtPelanggan.Text) & "' " & vbCrLf
                sSQL &= "UNION ALL" & vbCrLf
                ' The unnamed fifth column fills SALDO by position, because INSERT ... SELECT maps
                ' columns by order, not by alias.
                sSQL &= "SELECT A.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.JTGL AS JTGL," & _
                        "A.SALDO-IFNULL(D.BAYAR-D.DISC+D.BIAYA,0),A.SALDO-IFNULL(D.BAYAR-D.DISC+D.BIAYA,0) AS BAYAR,0 AS CENTANG,'" & RANDOM_ID & "' AS RANDOM_ID " & _
                        "FROM TPIUTANGDAGANGAWAL A " & _
                        "LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & _
                        "LEFT JOIN TPENERIMAANB D ON A.NO_FAKTUR=D.NO_FAKTUR " & _
                        "WHERE A.SALDO-IFNULL(D.BAYAR-D.DISC+D.BIAYA,0)<>0 AND A.PELANGGAN='" & SqlText(txtPelanggan.Text) & "' " & vbCrLf
                ExecuteSQL(sSQL)
                ' fKeuangan is set before ShowDialog so frmGridFaktur opens in its TTAGIHANB mode.
                ' The call blocks until that dialog closes.
                frmGridFaktur.fKeuangan = frmGridFaktur.eKeuangan.TTAGIHANB
                frmGridFaktur.ShowDialog()
            Catch ex As Exception

            End Try
        End If
    End Sub
#End Region
End Class
