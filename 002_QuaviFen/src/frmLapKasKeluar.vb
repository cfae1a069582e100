' Collects filters for cash-out records, builds a WHERE fragment from them and hands it, with
' header values, to ShowReportRibbon to show the LKasKeluar.repx report. Invoice and payment-type
' boxes can be filled from lookup prompts opened by their buttons or F1. After ShowPrompt returns
' True, the chosen row's values are read from sValues. Pressing Enter moves focus from the invoice
' boxes through the dates to the payment type, where Enter prints the report.
Imports System.Data.SqlClient
Imports DevExpress.XtraReports.UI
Imports BELREVEX.CELLULAR
Public Class frmLapKasKeluar
    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton1.Click
        Dim sWhere As String = ""


        ' The end date is formatted with 23:59:59 so records from any time on the last selected
        ' day are included, not just those at midnight.
        sWhere &= " [TGL] Between(#" & Format(dtTgl_d.DateTime, "yyyy-MM-dd") & "#, #" & Format(dtTgl_s.DateTime, "yyyy-MM-dd 23:59:59") & "#) "

        ' With only the start box filled, an exact match is used. With both empty, there is no
        ' invoice filter. Any other mix, including only the end box filled, falls to BETWEEN, so
        ' an empty start becomes the lower bound ''.
        If Me.txtFaktur_d.Text <> "" And Me.txtFaktur_s.Text = "" Then
            ' Single quotes are doubled so a typed quote stays part of the literal instead of
            ' closing it.
            sWhere &= " AND [NO_FAKTUR]='" & Replace(txtFaktur_d.Text, "'", "''") & "' "
        ElseIf Me.txtFaktur_d.Text = "" And Me.txtFaktur_s.Text = "" Then
            'No Operation
        Else
            sWhere &= " AND [NO_FAKTUR] BETWEEN ('" & Replace(txtFaktur_d.Text, "'", "''") & "', '" & Replace(txtFaktur_s.Text, "'", "''") & "') "
        End If

        If txtTipeBayar.Text <> "" Then
            sWhere &= " AND [TIPE_BAYAR]='" & Replace(txtTipeBayar.Text, "'", "''") & "' " & vbCrLf
        End If

        ' This filter is added on every run and matches the JFORM='2' used by the invoice prompts,
        ' so the prompts only offer invoices the report can show.
        sWhere &= " AND [JFORM]='2' "

        If Me.txtKelompok.Text <> "" Then
            ' Wrapping the text in % on both sides matches it anywhere inside PERINCIAN.
            sWhere &= " AND [PERINCIAN] LIKE '%" & Replace(txtKelompok.Text, "'", "''") & "%' "
        End If
        ' Names and values are paired by index. The upper bound is 2, so each array holds three
        ' entries.
        Dim sPara(2) As String, sNilai(2) As String
        sPara(0) = "RangeTgl"
        sPara(1) = "NamaPerusahaan"
        sPara(2) = "sKel"

        ' The header shows the range as day/month/year, while the query above uses year-month-day.
        sNilai(0) = Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy")
        sNilai(1) = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString
        ' The label is sent even when the group box is empty, leaving just "Kelompok : " in the
        ' header.
        sNilai(2) = "Kelompok : " & txtKelompok.Text

        ' The layout path is built from the startup folder, so the Report folder must sit beside
        ' the executable.
        ShowReportRibbon(Application.StartupPath & "\Report\LKasKeluar.repx", sWhere, _
        sPara, sNilai, "Print Laporan Kas Keluar", False, True, "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, _
        "", False, 1D, eTipeKertas.HalfContinousForm, "", "", Nothing)

    End Sub

    Private Sub frmLapKasKeluar_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmLapKasKeluar_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Me.SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        Me.SimpleButton1.ImageIndex = 5

        Me.SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        Me.SimpleButton2.ImageIndex = 7

        ' By default the range runs from the first day of the current month to the current moment.
        Me.dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        Me.dtTgl_s.DateTime = Now

        ' Focus starts at the first field of the Enter chain.
        Me.txtFaktur_d.Focus()

    End Sub

    Private Sub frmLapKasKeluar_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize

    End Sub

    Private Sub SimpleButton2_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub txtFaktur_d_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' Lists cash-out invoices newest first. On confirm, column 0 (NO_FAKTUR) is copied into
        ' the start box.
        If ShowPrompt("Prompt Faktur", "SELECT NO_FAKTUR,REF,TGL FROM TKAS WHERE JFORM='2'", "TKAS", New String() {"No Faktur", "Ref", "Tanggal"}, True, New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            Me.txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_d_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 opens the same prompt as the edit button.
            If ShowPrompt("Prompt Faktur", "SELECT NO_FAKTUR,REF,TGL FROM TKAS WHERE JFORM='2'", "TKAS", New String() {"No Faktur", "Ref", "Tanggal"}, True, New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                Me.txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT NO_FAKTUR,REF,TGL FROM TKAS WHERE JFORM='2'", "TKAS", New String() {"No Faktur", "Ref", "Tanggal"}, True, New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            Me.txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_s_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.dtTgl_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 here fills the end box instead of the start box.
            If ShowPrompt("Prompt Faktur", "SELECT NO_FAKTUR,REF,TGL FROM TKAS WHERE JFORM='2'", "TKAS", New String() {"No Faktur", "Ref", "Tanggal"}, True, New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                Me.txtFaktur_s.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub dtTgl_d_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.dtTgl_s.Focus()
        End If
    End Sub

    Private Sub dtTgl_s_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.txtTipeBayar.Focus()
        End If
    End Sub

    Private Sub cboTipeBayar_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtTipeBayar.ButtonClick
        ' The LEFT JOIN with B.KODE IS NULL keeps only payment types that have no MLOGIN_TIPEBAYAR
        ' row for the current user.
        If ShowPrompt("Prompt Tipe Bayar", "SELECT A.NAMA,A.KODE FROM MTIPEBAYAR A " & _
                            "LEFT JOIN MLOGIN_TIPEBAYAR B ON A.KODE=B.KODE AND B.UID='" & Replace(sUserName, "'", "''") & "' " & _
         "WHERE B.KODE IS NULL", "MTIPEBAYAR", New String() {"Nama", "Kode"}, _
                             False, New String() {"KODE"}, New Integer() {300, 100}, New Boolean() {True, True}, _
                             enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            ' Index 1 is KODE, because the prompt's columns are NAMA then KODE.
            Me.txtTipeBayar.Text = sValues(1)
        End If
    End Sub

    Private Sub cboTipeBayar_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtTipeBayar.EditValueChanged
        ' Runs on every change to the code, including prompt fills, so the name label stays in
        ' step with the typed code.
        txtNamaTipeBayar.Text = GetFieldValue("MTIPEBAYAR", "KODE='" & Replace(txtTipeBayar.Text, "'", "''") & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtTipeBayar_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtTipeBayar.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on the last field in the chain runs the same code as clicking the print
            ' button.
            Me.SimpleButton1.PerformClick()
        End If
    End Sub
End Class
