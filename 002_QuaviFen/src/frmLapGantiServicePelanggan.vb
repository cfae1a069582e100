' Builds a filter for a report of customer service replacements from the form's date, customer,
' invoice, item group, item and warehouse inputs, then opens LGantiServicePelanggan.repx with that
' filter and two header values. Each lookup box opens a pick list through ShowPrompt on a button
' click or F1, and copies one column of the chosen row from sValues into the box. Its
' EditValueChanged handler then shows the matching name beside it. Enter moves focus along a fixed
' chain: customers, salesman, invoices, criteria, dates, group, item, PN, warehouse and the last
' combos. At the end of the chain it runs the report, or first visits the branch box when bAdaToko
' is set. SqlText escapes values placed in SQL sent through CELLULAR, while CriteriaText escapes
' values placed in the report filter.
Imports BELREVEX
Imports DevExpress.XtraEditors.Controls
Public Class frmLapGantiServicePelanggan
    ''' <summary>
    ''' Prepares text for a single-quoted SQL literal by doubling backslashes and then single
    ''' quotes, so an input such as O'Neil\A becomes O''Neil\\A; neither replacement adds characters
    ''' the other one changes.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        Return Replace(Replace(sValue, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Prepares text for a quoted literal in the report filter string, where only the single quote
    ''' is doubled: O'Neil becomes O''Neil, and a backslash passes through unchanged.
    ''' </summary>
    Private Function CriteriaText(ByVal sValue As String) As String
        Return Replace(sValue, "'", "''")
    End Function

    ''' <summary>
    ''' The filter always starts with a date clause, so every later clause can begin with AND. Each
    ''' optional clause is added only when its boxes are filled, and the finished string goes to
    ''' ShowReportRibbon together with the paired title and value arrays.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        ' The progress form is shown before the group lookups and the report call below, both of
        ' which read the database.
        frmProgress2.Show()
        Dim sCriteria As String = ""
        ' Index 0 of cboKriteria filters on [TGL], and any other index filters on [JTGL];
        ' cboKriteria_SelectedIndexChanged makes the same choice for the label. The start date is
        ' written without a time, so it begins at midnight. The end date gets 23:59:59, so a row
        ' at 18:30 on the last day is still kept when dtTgl_s reads 09:00 that day.
        If cboKriteria.SelectedIndex = 0 Then
            sCriteria = sCriteria & " [TGL] Between(#" & Format(dtTgl_d.DateTime, "yyyy-MM-dd") & "#, #" & Format(dtTgl_s.DateTime, "yyyy-MM-dd 23:59:59") & "#) "
        Else
            sCriteria = sCriteria & " [JTGL] Between(#" & Format(dtTgl_d.DateTime, "yyyy-MM-dd") & "#, #" & Format(dtTgl_s.DateTime, "yyyy-MM-dd 23:59:59") & "#) "
        End If

        ' If only the first customer box is filled, the filter is an exact match. If both boxes
        ' are empty, nothing is added. Any other case gives an inclusive text range, so with only
        ' the second box set to P010 the clause is [PELANGGAN] >= '' AND [PELANGGAN] <= 'P010'.
        ' The clause needs no leading space because the date clause ends with one.
        If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
            sCriteria = sCriteria & "AND [PELANGGAN] = '" & CriteriaText(txtPelanggan_d.Text) & "' "
        ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
        Else
            sCriteria = sCriteria & "AND [PELANGGAN] >= '" & CriteriaText(txtPelanggan_d.Text) & "' AND [PELANGGAN] <= '" & CriteriaText(txtPelanggan_s.Text) & "' "
        End If

        ' With only the first invoice box filled, the filter keeps that invoice number and every
        ' one above it as text. With both boxes filled, it is an inclusive range between them.
        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            sCriteria = sCriteria & " AND [NO_FAKTUR] >='" & CriteriaText(txtFaktur_d.Text) & "' "
        ElseIf txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
        Else
            sCriteria = sCriteria & " AND [NO_FAKTUR] >='" & CriteriaText(txtFaktur_d.Text) & "' AND [NO_FAKTUR] <='" & CriteriaText(txtFaktur_s.Text) & "' "
        End If

        ' An item code filters on both group and code. The item pick list fills txtKlpBarang with
        ' the chosen item's own group, so both boxes normally agree.
        If txtKodeBarang.Text <> "" Then
            sCriteria = sCriteria & " AND [KLP] = '" & CriteriaText(txtKlpBarang.Text) & "' AND [KODE] = '" & CriteriaText(txtKodeBarang.Text) & "' "
        Else
            ' A group alone expands to every group whose INISIAL starts with the chosen group's
            ' INISIAL. Example: INISIAL EL matches the groups EL and ELA. A code that is no group
            ' matches only itself.
            If txtKlpBarang.Text <> "" AndAlso Not CELLULAR.bValidFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'") Then
                sCriteria = sCriteria & " AND [KLP] = '" & CriteriaText(txtKlpBarang.Text) & "' "
            ElseIf txtKlpBarang.Text <> "" Then
                ' The chosen group's INISIAL is read, and every group whose INISIAL starts with it
                ' is then fetched. SqlText doubles any quote in that prefix, so the quote does not
                ' close the LIKE literal.
                Dim sInisial As String = CELLULAR.GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                Dim oData As DataSet = New DataSet
                ' The returned DataSet replaces the empty one created above, and its table is read
                ' below by the name MKLPBARANG given as the first argument.
                oData = CELLULAR.GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlText(sInisial) & "%'")
                ' When no group matches the prefix, no group clause is added, and the report is
                ' not limited by group at all.
                If oData.Tables("MKLPBARANG").Rows.Count > 0 Then
                    sCriteria = sCriteria & " AND [KLP] IN ( "
                    ' Each KODE is wrapped in quotes, with a comma after every code but the last.
                    ' Two rows, A1 and A2, give " AND [KLP] IN ( 'A1','A2')".
                    For a As Integer = 0 To oData.Tables("MKLPBARANG").Rows.Count - 1
                        sCriteria = sCriteria & "'" & oData.Tables("MKLPBARANG").Rows(a).Item("KODE") & "'"
                        If a <> oData.Tables("MKLPBARANG").Rows.Count - 1 Then
                            sCriteria = sCriteria & ","
                        End If
                    Next
                    sCriteria = sCriteria & ")"
                End If
            End If
        End If

        ' The warehouse filter is an exact match on [GD], added only when a warehouse code is
        ' present.
        If txtGD.Text <> "" Then
            sCriteria = sCriteria & " AND [GD] = '" & CriteriaText(txtGD.Text) & "' "
        End If
        ' Titles and values pair by index. RangeTgl gets both dates as dd/MM/yyyy joined by " - ",
        ' and NamaPerusahaan gets NAMA_PERUSAHAAN read from MSYSTEM with an empty condition.
        Dim _ReportTitle() As String = {"RangeTgl", "NamaPerusahaan"}
        Dim _ReportValue() As String = {Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy") _
            , CELLULAR.GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}
        ' The report file is loaded from the Report folder under the application's startup path.
        ' The seventh argument is False when cboSN is at index 0 and True for any other index.
        ShowReportRibbon(Application.StartupPath & "\Report\LGantiServicePelanggan.repx", sCriteria, _ReportTitle, _ReportValue _
                         , "Print Laporan Ganti Service Pelanggan", False, IIf(cboSN.SelectedIndex = 0, False, True) _
                         , "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)

    End Sub

    ''' <summary>
    ''' Escape closes the form. While focus is in a child control, this form-level handler fires
    ''' only when the form's KeyPreview is True.
    ''' </summary>
    Private Sub frmLapGantiServicePelanggan_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Both buttons take their icons, 5 and 7, from frmUtama's image list. The date range defaults
    ''' to the first day of the current month through the present moment.
    ''' </summary>
    Private Sub frmLapGantiServicePelanggan_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now

        ''Pada Perencanaan TOKO
        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False

        ' The branch box, its label and its name box stay hidden unless bAdaToko is set.
        ' cboHargaNol's Enter handler uses the same flag to decide whether to visit txtToko.
        If bAdaToko Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If
        ' Focus starts in the first customer box, the head of the Enter chain.
        txtPelanggan_d.Focus()
    End Sub

    ''' <summary>
    ''' GroupControl1 follows the form's size, less 25 pixels in each direction, on every resize.
    ''' </summary>
    Private Sub frmLapGantiServicePelanggan_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        GroupControl1.Height = Me.Height - 25
        GroupControl1.Width = Me.Width - 25
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The customer list selects NAMA, KODE, AL1 in that order, so sValues(1) is the customer code.
    ''' The box stores the code, and its EditValueChanged handler shows the name.
    ''' </summary>
    Private Sub txtPelanggan_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_d.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"} _
            , False, New String() {"NAMA"}, New Integer() {250, 100, 230} _
            , New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPelanggan_d.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the second customer box; F1 opens the same list as the button.
    ''' </summary>
    Private Sub txtPelanggan_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPelanggan_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"} _
            , False, New String() {"NAMA"}, New Integer() {250, 100, 230} _
            , New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPelanggan_d.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtPelanggan_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_s.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"} _
            , False, New String() {"NAMA"}, New Integer() {250, 100, 230} _
            , New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPelanggan_s.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the salesman box; F1 repeats the button's list and again takes the code
    ''' from column 1.
    ''' </summary>
    Private Sub txtPelanggan_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSalesman.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"} _
            , False, New String() {"NAMA"}, New Integer() {250, 100, 230} _
            , New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPelanggan_s.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The salesman list uses the same NAMA, KODE, AL1 column order, so sValues(1) is the salesman
    ''' code.
    ''' </summary>
    Private Sub txtSalesman_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSalesman.ButtonClick
        If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE,AL1 FROM MSALESMAN", "MSALESMAN", New String() {"Nama", "Kode", "Alamat"} _
            , False, New String() {"NAMA"}, New Integer() {250, 100, 230} _
            , New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtSalesman.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSalesman_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSalesman.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE,AL1 FROM MSALESMAN", "MSALESMAN", New String() {"Nama", "Kode", "Alamat"} _
            , False, New String() {"NAMA"}, New Integer() {250, 100, 230} _
            , New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtSalesman.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The invoice list joins TGANTIRETUR2A to MPELANGGAN to show the customer name, and sorts by
    ''' newest date, then newest number. When bAdaToko is set, it keeps only rows of the current
    ''' sToko and passes True as the fifth argument. sValues(0) is NO_FAKTUR.
    ''' </summary>
    Private Sub txtFaktur_d_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TGANTIRETUR2A A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TGANTIRETUR2A" _
            , New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(bAdaToko = False, False, True) _
            , New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100} _
            , New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the second invoice box.
    ''' </summary>
    Private Sub txtFaktur_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TGANTIRETUR2A A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TGANTIRETUR2A" _
            , New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(bAdaToko = False, False, True) _
            , New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100} _
            , New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TGANTIRETUR2A A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TGANTIRETUR2A" _
            , New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(bAdaToko = False, False, True) _
            , New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100} _
            , New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter from the last invoice box goes to cboKriteria, which then leads into the date boxes.
    ''' </summary>
    Private Sub txtFaktur_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboKriteria.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TGANTIRETUR2A A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TGANTIRETUR2A" _
            , New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(bAdaToko = False, False, True) _
            , New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100} _
            , New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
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
    ''' Enter from the end date jumps to the item group box.
    ''' </summary>
    Private Sub dtTgl_s_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKlpBarang.Focus()
        End If
    End Sub


    ''' <summary>
    ''' The group list puts KODE first, so sValues(0) is the group code that SimpleButton1_Click
    ''' uses for the INISIAL prefix lookup.
    ''' </summary>
    Private Sub txtKlpBarang_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"} _
            , False, New String() {"KODE"}, New Integer() {100, 100, 300} _
            , New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtKlpBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKodeBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"} _
                , False, New String() {"KODE"}, New Integer() {100, 100, 300} _
                , New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' The item list's columns are NAMA, PN, KLP, KODE, so indexes 2, 3 and 0 fill the group, code
    ''' and name together. Setting the group box also runs its name lookup.
    ''' </summary>
    Private Sub txtBrg_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"} _
            , False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120} _
            , New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves from the item code to the first PN box.
    ''' </summary>
    Private Sub txtBrg_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"} _
                , False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120} _
                , New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The PN list selects PN first, so sValues(0) is the part number itself.
    ''' </summary>
    Private Sub txtPN_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_d.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"} _
            , False, New String() {"PN"}, New Integer() {200, 100, 120} _
            , New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPN_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtPN_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPN_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"} _
                , False, New String() {"PN"}, New Integer() {200, 100, 120} _
                , New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPN_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtPN_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"} _
            , False, New String() {"PN"}, New Integer() {200, 100, 120} _
            , New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPN_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves from the second PN box to the warehouse box.
    ''' </summary>
    Private Sub txtPN_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPN_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"} _
            , False, New String() {"PN"}, New Integer() {200, 100, 120} _
            , New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPN_s.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The warehouse list leaves out rows whose TIPE is '1'. IFNULL turns a null TIPE into '0', so
    ''' those rows stay listed. Unlike most lists here, it passes True as the fifth argument.
    ''' </summary>
    Private Sub txtGD_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", New String() {"Kode", "Daftar Gudang"} _
            , True, New String() {"KODE"}, New Integer() {100, 230} _
            , New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtGD.Text = sValues(0)
        End If
    End Sub

    Private Sub txtGD_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboSN.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", New String() {"Kode", "Daftar Gudang"} _
                , True, New String() {"KODE"}, New Integer() {100, 230} _
                , New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtGD.Text = sValues(0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Every change to the code, typed or picked, reads NAMA from MGUDANG for that exact KODE and
    ''' shows it in txtNamaGD.
    ''' </summary>
    Private Sub txtGD_EditValueChanged(sender As Object, e As EventArgs) Handles txtGD.EditValueChanged
        txtNamaGD.Text = CELLULAR.GetFieldValue("MGUDANG", "KODE='" & SqlText(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Enter moves from cboSN to cboHargaNol.
    ''' </summary>
    Private Sub cboSN_KeyDown(sender As Object, e As KeyEventArgs) Handles cboSN.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboHargaNol.Focus()
        End If
    End Sub

    ''' <summary>
    ''' When bAdaToko is set, Enter moves to the branch box. Otherwise PerformClick runs the report
    ''' through the same handler as the button, so the filter is built the same way.
    ''' </summary>
    Private Sub cboHargaNol_KeyDown(sender As Object, e As KeyEventArgs) Handles cboHargaNol.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko = True Then
                txtToko.Focus()
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The branch list reads MCABANG with the code in column 1, so sValues(1) is the branch code.
    ''' </summary>
    Private Sub txtToko_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"} _
            , False, New String() {"NAMA"}, New Integer() {200, 100, 200} _
            , New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' F1 always opens the branch list. Enter on an empty box opens the list instead, so the report
    ''' runs from here only once a branch code is present.
    ''' </summary>
    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"} _
                , False, New String() {"NAMA"}, New Integer() {200, 100, 200} _
                , New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"} _
                    , False, New String() {"NAMA"}, New Integer() {200, 100, 200} _
                    , New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter moves from cboKriteria to the start date.
    ''' </summary>
    Private Sub cboKriteria_KeyDown(sender As Object, e As KeyEventArgs) Handles cboKriteria.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_d.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The label tells which date column the range applies to: [TGL] for index 0 and [JTGL] for any
    ''' other, the same choice SimpleButton1_Click makes.
    ''' </summary>
    Private Sub cboKriteria_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboKriteria.SelectedIndexChanged
        If cboKriteria.SelectedIndex = 0 Then
            LabelControl6.Text = "Tanggal :"
        Else
            LabelControl6.Text = "Jatuh Tempo :"
        End If
    End Sub
    ''' <summary>
    ''' Each name box mirrors its code box on every edit by looking up NAMA for that exact KODE,
    ''' with the typed code escaped by SqlText.
    ''' </summary>
    Private Sub txtPelanggan_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan_d.EditValueChanged
        txtNamaPelanggan_d.Text = CELLULAR.GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan_d.Text) & "'", "NAMA", "").ToString
    End Sub
    Private Sub txtPelanggan_s_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan_s.EditValueChanged
        txtNamaPelanggan_s.Text = CELLULAR.GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan_s.Text) & "'", "NAMA", "").ToString
    End Sub
    Private Sub txtSalesman_EditValueChanged(sender As Object, e As EventArgs) Handles txtSalesman.EditValueChanged
        txtNamaSalesman.Text = CELLULAR.GetFieldValue("MSALESMAN", "KODE='" & SqlText(txtSalesman.Text) & "'", "NAMA", "").ToString
    End Sub
    ''' <summary>
    ''' This also fires when the item pick list fills the group box, so the group name appears
    ''' without a separate pick.
    ''' </summary>
    Private Sub txtKlpBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = CELLULAR.GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub
    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        txtNamaToko.Text = CELLULAR.GetFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub
    Private Sub txtFaktur_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtFaktur_d.EditValueChanged
    End Sub
End Class
