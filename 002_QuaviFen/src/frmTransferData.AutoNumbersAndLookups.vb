' Builds the next opening payable and receivable invoice numbers for a given month and year, and
' handles supplier code entry and Excel file selection on the transfer form. Supplier fields work
' in pairs: a button click or F1 opens the supplier prompt, the chosen code is written into the
' edit box, and that change runs a lookup that fills the matching name box. Both Excel pickers
' share OpenFileDialog1, so each click resets it before showing it.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Math
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Utils
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports
Imports DevExpress.XtraEditors

Imports BELREVEX.CELLULAR
Partial Public Class frmTransferData
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txtSupp As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtNamaSupp As DevExpress.XtraEditors.TextEdit

    ''' <summary>
    ''' The SUBSTRING positions follow the layout this function builds, AP-YYYY/MM-NNNNNN:
    ''' characters 4 to 7 are the year and 9 to 10 the month. They only line up when iThn has four
    ''' digits.
    ''' </summary>
    Private Function AutoNumberAwalHutang(ByVal iBln As Integer, ByVal iThn As Integer) As String
        Dim _ds As New DataSet
        ' IFNULL makes the first invoice of a month number 1. Only rows whose last six characters
        ' are digits are counted. Example: highest suffix 000041 in month 3 gives -03-000042.
        _ds = GetDataSet("THutangDagangAwal", "SELECT IFNULL(MAX(RIGHT(NO_FAKTUR,6)),0)+1 AS KODE FROM THutangDagangAwal WHERE RIGHT(NO_FAKTUR,6) REGEXP '^-?[0-9]+$' AND SUBSTRING(NO_FAKTUR,4,4)='" & iThn & "' AND SUBSTRING(NO_FAKTUR,9,2)='" & iBln.ToString("00") & "'")
        AutoNumberAwalHutang = "AP-" & iThn & "/" & iBln.ToString("00") & "-" & CInt(_ds.Tables("THutangDagangAwal").Rows(0)("KODE")).ToString("000000")
    End Function

    ''' <summary>
    ''' Receivable twin of AutoNumberAwalHutang, using the AR- prefix and TPiutangDagangAwal, so
    ''' each table keeps its own counter per year and month. Example: no AR rows for 2024 month 11
    ''' gives AR-2024/11-000001.
    ''' </summary>
    Private Function AutoNumberAwalPiutang(ByVal iBln As Integer, ByVal iThn As Integer) As String
        Dim _ds As New DataSet
        _ds = GetDataSet("TPiutangDagangAwal", "SELECT IFNULL(MAX(RIGHT(NO_FAKTUR,6)),0)+1 AS KODE FROM TPiutangDagangAwal WHERE RIGHT(NO_FAKTUR,6) REGEXP '^-?[0-9]+$' AND SUBSTRING(NO_FAKTUR,4,4)='" & iThn & "' AND SUBSTRING(NO_FAKTUR,9,2)='" & iBln.ToString("00") & "'")
        ' ToString("000000") pads to six digits but does not truncate, so a count above 999999
        ' yields a seven-digit suffix.
        AutoNumberAwalPiutang = "AR-" & iThn & "/" & iBln.ToString("00") & "-" & CInt(_ds.Tables("TPiutangDagangAwal").Rows(0)("KODE")).ToString("000000")

    End Function


    ''' <summary>
    ''' A prompt result is used only when ShowPrompt returns True, so cancelling leaves the code box
    ''' unchanged.
    ''' </summary>
    Private Sub txtSupp_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", _
                      New String() {"Nama", "Kode", "Alamat"}, False, New String() { _
                          "NAMA"}, New Integer() {250, 100, 350}, _
                      New Boolean() {True, True, True}, enumMaster.SUPPLIER, eJTrans.Master, "", "") _
            Then
            ' Index 1 of sValues is the position of KODE in the prompt query's NAMA, KODE, AL1
            ' column list. Setting Text raises EditValueChanged, which fills the name box.
            txtSupp.Text = sValues(1)
        End If

    End Sub

    Private Sub txtSupp_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSupp.EditValueChanged
        ' Backslashes and single quotes are doubled so a code such as O'Neil stays inside the
        ' quoted KODE literal. The name box refreshes on every edit, including partial typing.
        txtNamaSupp.Text = GetFieldValue("MSUPPLIER", "KODE='" & txtSupp.Text.Replace("\", "\\").Replace("'", "''") & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSupp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupp.KeyDown
        ' F1 offers keyboard users the same prompt as the button, with identical columns and
        ' widths.
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", _
                          New String() {"Nama", "Kode", "Alamat"}, False, New String() { _
                              "NAMA"}, New Integer() {250, 100, 350}, _
                          New Boolean() {True, True, True}, enumMaster.SUPPLIER, eJTrans.Master, "", "") _
                Then
                txtSupp.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Second supplier field, wired exactly like txtSupp but writing into txtSupp2 and
    ''' txtNamaSupp2.
    ''' </summary>
    Private Sub txtSupp2_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp2.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", _
                     New String() {"Nama", "Kode", "Alamat"}, False, New String() { _
                         "NAMA"}, New Integer() {250, 100, 350}, _
                     New Boolean() {True, True, True}, enumMaster.SUPPLIER, eJTrans.Master, "", "") _
           Then
            txtSupp2.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp2_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSupp2.EditValueChanged
        ' Uses the same escaping as the first supplier field, so a typed code resolves to its name
        ' the same way.
        txtNamaSupp2.Text = GetFieldValue("MSUPPLIER", "KODE='" & txtSupp2.Text.Replace("\", "\\").Replace("'", "''") & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSupp2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupp2.KeyDown
        ' F1 here opens the prompt for the second supplier field only.
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", _
                          New String() {"Nama", "Kode", "Alamat"}, False, New String() { _
                              "NAMA"}, New Integer() {250, 100, 350}, _
                          New Boolean() {True, True, True}, enumMaster.SUPPLIER, eJTrans.Master, "", "") _
                Then
                txtSupp2.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub ButtonEdit1_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles ButtonEdit1.ButtonClick
        OpenFileDialog1.Filter = "Excel files (*.xls)|*.xls"
        OpenFileDialog1.FilterIndex = 2
        OpenFileDialog1.RestoreDirectory = True
        ' OpenFileDialog1 is shared with ButtonEdit2, so clearing FileName keeps the other box's
        ' last choice from being offered here.
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            ' The path is stored only on OK; cancelling keeps the earlier text.
            ButtonEdit1.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub ButtonEdit2_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles ButtonEdit2.ButtonClick
        OpenFileDialog1.Filter = "Excel files (*.xls)|*.xls"
        OpenFileDialog1.FilterIndex = 2
        OpenFileDialog1.RestoreDirectory = True
        ' Cleared for the same shared-dialog reason as in ButtonEdit1_ButtonClick.
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            ButtonEdit2.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub txtGudang_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ButtonEdit2_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtBarang_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
End Class
