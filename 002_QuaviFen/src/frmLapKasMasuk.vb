''' <summary>
''' Builds and shows a cash-in report from filters entered on this form. The print button turns the
''' date range, invoice range, payment type and group text into one filter string on TKAS-style
''' fields, always limited to JFORM='1'. It then hands that string, plus header captions, to
''' ShowReportRibbon with the LKasMasuk.repx template. F1 or the editor buttons open lookup prompts
''' that fill fields from sValues. Enter moves focus from the first invoice box through both dates
''' to the payment type, where Enter runs the report.
''' </summary>
Public Class frmLapKasMasuk

    Private Sub SimpleButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Dim stSQL As String = ""

        ' The start date is formatted without a time, so it means midnight, and the end date gets
        ' 23:59:59. Choosing the same day for both therefore covers that whole day.
        stSQL += " [TGL] Between(#" & Format$(dtTgl_d.DateTime, "yyyy-MM-dd") & "#, #" & Format$(dtTgl_s.DateTime, "yyyy-MM-dd 23:59:59") & "#) "

        ' Only the first number filled gives an exact match, and both empty gives no invoice
        ' filter. Any other mix uses the range branch, which also runs with an empty lower bound
        ' when only the second box is filled.
        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            stSQL += " AND [NO_FAKTUR]='" & Replace(txtFaktur_d.Text, "'", "''") & "' "
        ElseIf txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
        Else
            stSQL += " AND [NO_FAKTUR] BETWEEN ('" & Replace(txtFaktur_d.Text, "'", "''") & "', '" & Replace(txtFaktur_s.Text, "'", "''") & "') "
        End If

        If txtTipeBayar.Text <> "" Then
            stSQL += " AND [TIPE_BAYAR]='" & Replace(txtTipeBayar.Text, "'", "''") & "' " & vbNewLine
        End If

        ' The invoice prompts also filter on JFORM='1', so every number they offer can match this
        ' report filter.
        stSQL += " AND [JFORM]='1' "

        If txtKelompok.Text <> "" Then
            ' The % on both sides matches the group text anywhere inside PERINCIAN. The same text
            ' is also printed as the sKel caption.
            stSQL += " AND [PERINCIAN] LIKE '%" & Replace(txtKelompok.Text, "'", "''") & "%' "
        End If

        ' Names and values pair by position, so both arrays must keep the same order and length.
        Dim aNameSQL() As String = {"RangeTgl", "NamaPerusahaan", "sKel"}
        Dim aValueSQL() As String = {Format$(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format$(dtTgl_s.DateTime, "dd/MM/yyyy"), BELREVEX.CELLULAR.GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString(), "Kelompok : " & txtKelompok.Text}

        ShowReportRibbon(Application.StartupPath & "\Report\LKasMasuk.repx", stSQL, aNameSQL, aValueSQL, "Print Laporan Kas Masuk", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub frmLapKasMasuk_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmLapKasMasuk_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        With SimpleButton1
            .ImageList = frmUtama.ToolbarImageList2
            .ImageIndex = 5
        End With

        With SimpleButton2
            .ImageList = frmUtama.ToolbarImageList2
            .ImageIndex = 7
        End With

        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
        txtFaktur_d.Focus()

    End Sub

    Private Sub frmLapKasMasuk_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub txtFaktur_d_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' The same query and settings appear in all four invoice handlers. Keeping them identical
        ' makes F1 and the button offer the same list. The first column is NO_FAKTUR, which is why
        ' sValues(0) is read.
        If ShowPrompt("Prompt Faktur", "SELECT NO_FAKTUR,REF,TGL FROM TKAS WHERE JFORM='1'", "TKAS", New String() {"No Faktur", "Ref", "Tanggal"}, True, New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_d.KeyDown
        ' Enter moves through the fields in this order: first invoice, second invoice, start date,
        ' end date, payment type.
        If e.KeyCode = Keys.Enter Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT NO_FAKTUR,REF,TGL FROM TKAS WHERE JFORM='1'", "TKAS", New String() {"No Faktur", "Ref", "Tanggal"}, True, New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT NO_FAKTUR,REF,TGL FROM TKAS WHERE JFORM='1'", "TKAS", New String() {"No Faktur", "Ref", "Tanggal"}, True, New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtFaktur_s.Text = sValues(0)

        End If
    End Sub

    Private Sub txtFaktur_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT NO_FAKTUR,REF,TGL FROM TKAS WHERE JFORM='1'", "TKAS", New String() {"No Faktur", "Ref", "Tanggal"}, True, New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtFaktur_s.Text = sValues(0)

            End If
        End If
    End Sub

    Private Sub dtTgl_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_s.Focus()
        End If
    End Sub

    Private Sub dtTgl_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtTipeBayar.Focus()
        End If
    End Sub

    Private Sub cboTipeBayar_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtTipeBayar.ButtonClick
        ' The LEFT JOIN with B.KODE IS NULL lists only payment types that have no MLOGIN_TIPEBAYAR
        ' row for the current user. KODE is the second column, so sValues(1) is read.
        If ShowPrompt("Prompt Tipe Bayar", "SELECT A.NAMA,A.KODE FROM MTIPEBAYAR A LEFT JOIN MLOGIN_TIPEBAYAR B ON A.KODE=B.KODE AND B.UID='" & Replace(sUserName, "'", "''") & "' WHERE B.KODE IS NULL", "MTIPEBAYAR", New String() {"Nama", "Kode"}, False, New String() {"KODE"}, New Integer() {300, 100}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtTipeBayar.Text = sValues(1)
        End If
    End Sub

    Private Sub cboTipeBayar_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTipeBayar.EditValueChanged
        ' Runs on every change, whether typed or set by the prompt. It looks up NAMA for the row
        ' whose KODE equals the text, doubling quotes first.
        txtNamaTipeBayar.Text = BELREVEX.CELLULAR.GetFieldValue("MTIPEBAYAR", "KODE='" & Replace(txtTipeBayar.Text, "'", "''") & "'", "NAMA", "").ToString()
    End Sub

    Private Sub txtTipeBayar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTipeBayar.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' PerformClick runs the same handler as the print button, so Enter here builds and
            ' shows the report.
            SimpleButton1.PerformClick()
        End If
    End Sub

    Private Sub PanelControl2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanelControl2.Paint

    End Sub
End Class
