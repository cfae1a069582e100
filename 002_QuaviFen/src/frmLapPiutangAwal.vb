' Collects filter values and opens the LPiutangAwal.repx report with them. Code fields for
' customer, salesman, invoice and branch can be typed, or picked from a ShowPrompt list opened by
' F1 or the edit button; after a pick, one column is copied from the shared sValues array into the
' field. Changing a customer, salesman or branch code looks up its NAMA into the display box
' beside it. Enter moves focus along a fixed chain of fields. SimpleButton1 turns the date,
' customer, salesman, invoice and reference inputs into one filter string and passes it to
' ShowReportRibbon with two report parameters.
Imports BELREVEX
Public Class frmLapPiutangAwal

    ''' <summary>
    ''' Builds the filter from left to right, so every clause after the date range starts with AND.
    ''' Each text value has single quotes doubled, so a code such as O'Neil stays inside its quoted
    ''' literal.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        frmProgress2.Show()
        Dim Kriteria As String = ""
        ' The start date is formatted without a time and the end date with 23:59:59, so rows from
        ' any time on the last chosen day still fall inside the range.
        Kriteria &= "[TGL] Between(#" & Format(dtTgl_d.DateTime, "yyyy-MM-dd") & "#, #" & Format(dtTgl_s.DateTime, "yyyy-MM-dd 23:59:59") & "#) "
        ' Three cases: only the first box filled gives an exact match; both boxes empty adds
        ' nothing; any other case gives an inclusive range. That includes an empty first box with
        ' a filled second box, which uses the empty text as the lower bound.
        If txtSupp_d.Text <> "" And txtSupp_s.Text = "" Then
            Kriteria &= "AND [PELANGGAN] = '" & Replace(txtSupp_d.Text, "'", "''") & "' "
        ElseIf txtSupp_d.Text = "" And txtSupp_s.Text = "" Then
        Else
            Kriteria &= "AND ([PELANGGAN] >= '" & Replace(txtSupp_d.Text, "'", "''") & "' AND [PELANGGAN] <= '" & Replace(txtSupp_s.Text, "'", "''") & "') "
        End If
        ' With chkKecuali ticked, the salesman test becomes not-equal, so the report leaves out
        ' that salesman instead of showing only that salesman.
        If txtSalesman.Text <> "" Then
            If chkKecuali.Checked = True Then
                Kriteria &= "AND [SALESMAN]<>'" & Replace(txtSalesman.Text, "'", "''") & "' "
            Else
                Kriteria &= "AND [SALESMAN]='" & Replace(txtSalesman.Text, "'", "''") & "' "
            End If
        End If
        ' Uses the same three-way choice as the customer fields, applied to NO_FAKTUR.
        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            Kriteria &= " AND [NO_FAKTUR] ='" & Replace(txtFaktur_d.Text, "'", "''") & "' "
        ElseIf txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
        Else
            Kriteria &= " AND ([NO_FAKTUR] >='" & Replace(txtFaktur_d.Text, "'", "''") & "' AND [NO_FAKTUR] <='" & Replace(txtFaktur_s.Text, "'", "''") & "') "
        End If
        ' Uses the same three-way choice again for REF; txtRef and txtRef_s hold the two bounds.
        If txtRef.Text <> "" And txtRef_s.Text = "" Then
            Kriteria &= "AND [REF] = '" & Replace(txtRef.Text, "'", "''") & "' "
        ElseIf txtRef.Text = "" And txtRef_s.Text = "" Then
        Else
            Kriteria &= "AND ([REF] >= '" & Replace(txtRef.Text, "'", "''") & "' AND [REF] <= '" & Replace(txtRef_s.Text, "'", "''") & "') "
        End If
        ' Params and Values are parallel arrays matched by position. RangeTgl is shown as
        ' dd/MM/yyyy with a dash between the two dates, and NamaPerusahaan is read from MSYSTEM
        ' with an empty criteria string.
        Dim Params() As String = {"RangeTgl", "NamaPerusahaan"}
        Dim Values() As String = {Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}
        ' The layout file is loaded from the Report folder under the application's startup path,
        ' and the built filter string is passed as the second argument.
        ShowReportRibbon(Application.StartupPath & "\Report\LPiutangAwal.repx", Kriteria, Params, Values, "Print Piutang Dagang Awal", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    ''' <summary>
    ''' Escape closes the form from any control, provided the key reaches the form's KeyDown
    ''' handler.
    ''' </summary>
    Private Sub frmLapPiutangAwal_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Sets the button icons from the main form's shared image list, then fills in the default
    ''' dates.
    ''' </summary>
    Private Sub frmLapPiutangAwal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5

        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        ' Defaults the range to the first day of the current month through the current moment.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now

        ' Hides the branch controls first and shows them again only when bAdaToko is True, so they
        ' show only when that flag is set.
        lblToko.Visible = False : txtToko.Visible = False : txtNamaToko.Visible = False
        If bAdaToko = True Then
            lblToko.Visible = True : txtToko.Visible = True : txtNamaToko.Visible = True
        End If

        ' Places the cursor on the first customer code, the start of the Enter chain.
        txtSupp_d.Focus()
    End Sub

    Private Sub frmLapPiutangAwal_Resize(sender As Object, e As EventArgs) Handles Me.Resize
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The prompt lists NAMA, KODE and AL1 in that order; index 1 of sValues is taken, which lines
    ''' up with KODE.
    ''' </summary>
    Private Sub txtSupp_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_d.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtSupp_d.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the upper customer bound; F1 opens the same customer list as the edit
    ''' button.
    ''' </summary>
    Private Sub txtSupp_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupp_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSupp_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtSupp_d.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtSupp_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_s.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtSupp_s.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter continues the chain to the salesman field.
    ''' </summary>
    Private Sub txtSupp_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupp_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSalesman.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtSupp_s.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The prompt lists NAMA then KODE, so sValues(1) lines up with the salesman code.
    ''' </summary>
    Private Sub txtSalesman_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSalesman.ButtonClick
        If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE FROM MSALESMAN", "MSALESMAN", {"Nama", "Kode"}, False, {"NAMA"}, {250, 100}, {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtSalesman.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Runs on every edit. Backslashes are doubled before quotes are doubled, and the result is
    ''' used to look up the salesman's name by KODE.
    ''' </summary>
    Private Sub txtSalesman_EditValueChanged(sender As Object, e As EventArgs) Handles txtSalesman.EditValueChanged
        txtNamaSalesman.Text = GetFieldValue("MSALESMAN", "KODE='" & Replace(Replace(txtSalesman.Text, "\", "\\"), "'", "''") & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Enter moves to the first invoice field; F1 opens the salesman list.
    ''' </summary>
    Private Sub txtSalesman_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSalesman.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT NAMA,KODE FROM MSALESMAN", "MSALESMAN", {"Nama", "Kode"}, False, {"NAMA"}, {250, 100}, {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtSalesman.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' When bAdaToko is set, the query gets a WHERE on A.TOKO using sToko, and the same flag goes
    ''' in as the boolean argument. The rows are ordered by newest TGL and then NO_FAKTUR.
    ''' sValues(0) lines up with NO_FAKTUR, the first selected column.
    ''' </summary>
    Private Sub txtFaktur_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & Replace(Replace(sToko, "\", "\\"), "'", "''") & "' "), "TBELIA", {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(bAdaToko = False, False, True), {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200, 100}, {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the upper invoice bound; F1 opens the same invoice list.
    ''' </summary>
    Private Sub txtFaktur_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & Replace(Replace(sToko, "\", "\\"), "'", "''") & "' "), "TBELIA", {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(bAdaToko = False, False, True), {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200, 100}, {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & Replace(Replace(sToko, "\", "\\"), "'", "''") & "' "), "TBELIA", {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(bAdaToko = False, False, True), {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200, 100}, {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter goes back to the start date, so the dates are visited after the invoice fields.
    ''' </summary>
    Private Sub txtFaktur_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & Replace(Replace(sToko, "\", "\\"), "'", "''") & "' "), "TBELIA", {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(bAdaToko = False, False, True), {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200, 100}, {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtFaktur_s.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter moves from the start date to the end date.
    ''' </summary>
    Private Sub dtTgl_d_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_s.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the first reference field.
    ''' </summary>
    Private Sub dtTgl_s_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtRef.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The prompt lists NAMA, KODE and AL1, so sValues(1) lines up with the branch code.
    ''' </summary>
    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' F1 always opens the branch list. Enter opens it only while the field is empty; once a code
    ''' is present, Enter runs the report.
    ''' </summary>
    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                    txtToko.Text = sValues(1)
                End If
            Else
                ' PerformClick goes through the SimpleButton1 click handler, so the report runs
                ' exactly as it does from the button.
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the matching customer name for the lower code. The code is escaped the same way as in
    ''' the salesman lookup.
    ''' </summary>
    Private Sub txtSupp_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp_d.EditValueChanged
        txtNamaPelanggan_d.Text = GetFieldValue("MPELANGGAN", "KODE='" & Replace(Replace(txtSupp_d.Text, "\", "\\"), "'", "''") & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Same lookup as for the lower code, applied to the upper customer code.
    ''' </summary>
    Private Sub txtSupp_s_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp_s.EditValueChanged
        txtNamaPelanggan_s.Text = GetFieldValue("MPELANGGAN", "KODE='" & Replace(Replace(txtSupp_s.Text, "\", "\\"), "'", "''") & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Fills the branch name from MCABANG by KODE whenever the branch code changes.
    ''' </summary>
    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & Replace(Replace(txtToko.Text, "\", "\\"), "'", "''") & "'", "NAMA", "").ToString
    End Sub
End Class
