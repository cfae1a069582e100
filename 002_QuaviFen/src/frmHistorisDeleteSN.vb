' Looks up the history of deleted serial numbers stored in DELETE_SN. It searches by serial
' number, by user name, or by deletion date range, depending on the mode picked in
' ImageComboBoxEdit1. The selected index (0, 1 or anything else) drives both the input checks and
' the WHERE clause in RefreshGrid, and ImageComboBoxEdit1_SelectedIndexChanged switches txtSN and
' the date editors to match that mode. Results go into dtRetail, which is bound to grdGrid. A
' row's detail button re-reads that deletion record and shows a composed text summary in
' frmMsgStatusSN, and the grid can be sent to a print preview.
Imports System
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Data
Imports MySql.Data.MySqlClient

Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrintingLinks
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns

Imports BELREVEX

Public Class frmHistorisDeleteSN
    ''' <summary>
    ''' The table, adapter and command builder are all replaced on every RefreshGrid call, so they
    ''' always belong to the most recent search.
    ''' </summary>
    Dim dtRetail As DataTable
    Dim daRetail As MySqlDataAdapter
    Dim cbRetail As MySqlCommandBuilder

    Private Sub RefreshGrid()
        Try
            ' Only the serial number and user modes require text. If nothing is selected (index
            ' -1), the text check still runs, but the Select Case below falls through to the
            ' date-range branch.
            If ImageComboBoxEdit1.SelectedIndex <> 2 Then
                If txtSN.Text = "" Then
                    MsgBox("Cari " & LabelControl9.Text & " dahulu..")
                    txtSN.Focus() : Exit Sub
                End If
                If ImageComboBoxEdit1.SelectedIndex = 0 Then
                    ' Checking for a matching DELETE_SN row first gives the user a specific
                    ' message instead of an empty grid. The value is escaped because it is built
                    ' into the condition text.
                    If Not CELLULAR.bValidFieldValue("DELETE_SN", "SN='" & MySqlHelper.EscapeString(txtSN.Text) & "'") Then
                        MsgBox("SN tidak ditemukan/SN belum pernah dihapus.")
                        txtSN.Focus() : Exit Sub
                    End If
                Else
                    If ImageComboBoxEdit1.SelectedIndex = 1 Then
                        If Not CELLULAR.bValidFieldValue("DELETE_SN", "USER_NAME='" & MySqlHelper.EscapeString(txtSN.Text) & "'") Then
                            MsgBox("User tidak ditemukan.")
                            txtSN.Focus() : Exit Sub
                        End If
                    End If
                End If
            End If

            ' Because this is an inner join on KLP and KODE, deleted serial numbers whose item has
            ' no MBARANG row never appear in the results.
            CELLULAR.sSQL = "SELECT A.*,B.NAMA AS NAMA_BRG FROM DELETE_SN A " & vbCrLf
            CELLULAR.sSQL += "INNER JOIN MBARANG B ON A.KLP=B.KLP AND A.KODE=B.KODE " & vbCrLf

            Select Case ImageComboBoxEdit1.SelectedIndex
                Case 0
                    CELLULAR.sSQL += "WHERE A.SN=@CARI " & vbCrLf
                Case 1
                    CELLULAR.sSQL += "WHERE A.USER_NAME=@CARI " & vbCrLf
                Case Else
                    ' DATE() strips the time part, so both ends of the range are inclusive whole
                    ' days. For example, a range from the 1st to Now on the 15th also includes
                    ' deletions made later on the 15th.
                    CELLULAR.sSQL += "WHERE DATE(A.TGL_DELETE) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            End Select
            ' Rows are grouped by serial number, with the newest deletion of each serial number
            ' first.
            CELLULAR.sSQL += "ORDER BY A.SN,A.TGL_DELETE DESC" & vbCrLf
            daRetail = New MySqlDataAdapter(CELLULAR.sSQL, CELLULAR.CN)
            ' @CARI is added in every mode; the SQL built by the date branch simply never
            ' references it.
            daRetail.SelectCommand.Parameters.AddWithValue("@CARI", txtSN.Text)
            cbRetail = New MySqlCommandBuilder(daRetail)
            dtRetail = New DataTable : daRetail.Fill(dtRetail)
            grdGrid.DataSource = dtRetail
            ' Putting focus back in txtSN and selecting its text lets the next search value be
            ' typed straight over the old one.
            txtSN.Focus() : txtSN.SelectionStart = 0 : txtSN.SelectionLength = txtSN.Text.Length
        Catch ex As Exception
            ' Any failure is shown as a message, and grdGrid keeps whatever data it was bound to
            ' before.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub txtSN_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSN.ButtonClick
        ' Mode 0 offers serial numbers that exist in DELETE_SN, together with their item names.
        ' Any other mode offers login IDs from MLOGIN, excluding Administrator. The first picked
        ' value becomes the search text.
        If ImageComboBoxEdit1.SelectedIndex = 0 Then
            If ShowPrompt("Prompt Serial Number", "SELECT A.SN,B.NAMA FROM DELETE_SN A INNER JOIN MBARANG B ON A.KLP=B.KLP AND A.KODE=B.KODE", "DELETE_SN", New String() {"Serial Number", "Nama"}, False, New String() {"SN"}, New Integer() {200, 400}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtSN.Text = sValues(0)
            End If
        Else
            If ShowPrompt("Prompt User", "SELECT UID FROM MLOGIN WHERE UID<>'Administrator'", "MLOGIN", New String() {"Nama"}, False, New String() {"UID"}, New Integer() {400}, New Boolean() {True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtSN.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtSN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSN.KeyDown
        ' Enter on an empty box opens the same lookup prompt as the button, and Enter with text
        ' runs the search. F1 opens the prompt whether or not there is text.
        If e.KeyCode = Keys.Enter Then
            If txtSN.Text = "" Then
                If ImageComboBoxEdit1.SelectedIndex = 0 Then
                    If ShowPrompt("Prompt Serial Number", "SELECT A.SN,B.NAMA FROM DELETE_SN A INNER JOIN MBARANG B ON A.KLP=B.KLP AND A.KODE=B.KODE", "DELETE_SN", New String() {"Serial Number", "Nama"}, False, New String() {"SN"}, New Integer() {200, 400}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                        txtSN.Text = sValues(0)
                    End If
                Else
                    If ShowPrompt("Prompt User", "SELECT UID FROM MLOGIN WHERE UID<>'Administrator'", "MLOGIN", New String() {"Nama"}, False, New String() {"UID"}, New Integer() {400}, New Boolean() {True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                        txtSN.Text = sValues(0)
                    End If
                End If
            Else
                RefreshGrid()
            End If
        Else
            If e.KeyCode = Keys.F1 Then
                If ImageComboBoxEdit1.SelectedIndex = 0 Then
                    If ShowPrompt("Prompt Serial Number", "SELECT A.SN,B.NAMA FROM DELETE_SN A INNER JOIN MBARANG B ON A.KLP=B.KLP AND A.KODE=B.KODE", "DELETE_SN", New String() {"Serial Number", "Nama"}, False, New String() {"SN"}, New Integer() {200, 400}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                        txtSN.Text = sValues(0)
                    End If
                Else
                    If ShowPrompt("Prompt User", "SELECT UID FROM MLOGIN WHERE UID<>'Administrator'", "MLOGIN", New String() {"Nama"}, False, New String() {"UID"}, New Integer() {400}, New Boolean() {True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                        txtSN.Text = sValues(0)
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub frmHistorisDeleteSN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub


    Private Sub frmHistorisDeleteSN_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form starts with both dates cleared and disabled, which matches the serial-number
        ' and user modes.
        dtTgl_d.Text = "" : dtTgl_s.Text = ""
        dtTgl_d.Enabled = False : dtTgl_s.Enabled = False
    End Sub

    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Me.Close()
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        RefreshGrid()
    End Sub

    Private Sub GridView6_CustomColumnDisplayText(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView6.CustomColumnDisplayText
        Dim oCol As GridColumn = e.Column
        Select Case oCol.Name
            Case "ROW_NO"
                ' Data rows show their 1-based source position with a trailing period, so index 0
                ' is displayed as "1.". A negative index, which the grid uses for rows not tied to
                ' a data row, shows the total RowCount instead.
                If Not e.ListSourceRowIndex < 0 Then
                    e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
                Else
                    e.DisplayText = GridView6.RowCount.ToString & "."
                End If
        End Select
    End Sub

    Private Sub txtSN_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSN.EditValueChanged
    End Sub

    Private Sub repDetil_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repDetil.ButtonClick
        ' The full deletion record is re-read by the focused row's SN and BUKTI. If more than one
        ' row matches, only the first one (iRow = 0) is shown.
        CELLULAR.sSQL = "SELECT * FROM DELETE_SN WHERE SN='" & MySqlHelper.EscapeString(GridView6.GetRowCellValue(GridView6.FocusedRowHandle, "SN").ToString) & "' AND BUKTI='" & MySqlHelper.EscapeString(GridView6.GetRowCellValue(GridView6.FocusedRowHandle, "BUKTI").ToString) & "'"
        Dim rsSN As New DataSet
        rsSN = CELLULAR.GetDataSet("SN", CELLULAR.sSQL)
        Dim iRow As Integer = 0
        With rsSN
            ' When no record is found, no dialog is shown at all.
            If .Tables("SN").Rows.Count > 0 Then
                Dim sInfo As String = ""
                ' KLP and KODE together identify the item, and its name is fetched from MBARANG,
                ' defaulting to an empty string.
                Dim KLP As String = .Tables("SN").Rows(iRow)("KLP").ToString
                Dim KODE As String = .Tables("SN").Rows(iRow)("KODE").ToString

                Dim NAMABrg As String = CELLULAR.GetFieldValue("MBARANG", "KLP='" & MySqlHelper.EscapeString(KLP) & "' AND KODE='" & MySqlHelper.EscapeString(KODE) & "'", "NAMA", "").ToString
                ' The summary lists, in this order: item name, serial number, form name in upper
                ' case, BUKTI, REF, date as dd/MM/yyyy, NRELASI, the warehouse lines, the price
                ' and KET.
                sInfo = NAMABrg & vbCrLf & GridView6.GetRowCellValue(GridView6.FocusedRowHandle, "SN").ToString & vbCrLf
                sInfo += vbCrLf & .Tables("SN").Rows(iRow)("NFORM").ToString.ToUpper & vbCrLf
                sInfo += vbCrLf & .Tables("SN").Rows(iRow)("BUKTI").ToString
                sInfo += vbCrLf & .Tables("SN").Rows(iRow)("REF").ToString
                sInfo += vbCrLf & CDate(.Tables("SN").Rows(iRow)("TGL")).ToString("dd/MM/yyyy")
                sInfo += vbCrLf & .Tables("SN").Rows(iRow)("NRELASI").ToString & vbCrLf
                ' Warehouse transfers show both warehouses, read from the TTRANSFERGUDANGA row
                ' whose NO_NOTA equals BUKTI, joined by "KE". Every other form name shows only the
                ' record's own GD code. Each code is followed by its MGUDANG name in brackets.
                If .Tables("SN").Rows(iRow)("NFORM").ToString.ToUpper = "TRANSFER GUDANG" Then
                    Dim sDrGd As String = CELLULAR.GetFieldValue("TTRANSFERGUDANGA", "NO_NOTA='" & MySqlHelper.EscapeString(.Tables("SN").Rows(iRow)("BUKTI").ToString) & "'", "DR_GD", "").ToString
                    Dim sKeGd As String = CELLULAR.GetFieldValue("TTRANSFERGUDANGA", "NO_NOTA='" & MySqlHelper.EscapeString(.Tables("SN").Rows(iRow)("BUKTI").ToString) & "'", "KE_GD", "").ToString
                    sInfo += vbCrLf & sDrGd
                    sInfo += " [" & CELLULAR.GetFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(sDrGd) & "'", "NAMA", "") & "]" & vbCrLf & "KE"
                    sInfo += vbCrLf & sKeGd
                    sInfo += " [" & CELLULAR.GetFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(sKeGd) & "'", "NAMA", "") & "]" & vbCrLf
                Else
                    sInfo += vbCrLf & .Tables("SN").Rows(iRow)("GD").ToString
                    sInfo += " [" & CELLULAR.GetFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(.Tables("SN").Rows(iRow)("GD").ToString) & "'", "NAMA", "") & "]" & vbCrLf
                End If
                ' HARGA is converted to Double and formatted with grouping and two decimals. For
                ' example, 1500000 becomes "RP 1,500,000.00" under a culture that uses comma
                ' grouping and a period decimal.
                Dim dHarga As Double = .Tables("SN").Rows(iRow)("HARGA")
                sInfo += vbCrLf & "RP " & Format(dHarga, "#,##0.00") & vbCrLf
                sInfo += .Tables("SN").Rows(iRow)("KET").ToString

                ' The summary is put on the shared frmMsgStatusSN instance and shown modally, so
                ' this handler waits until that dialog is closed.
                frmMsgStatusSN.lblInfo.Text = vbCrLf & sInfo
                frmMsgStatusSN.Text = "Historis Delete SN"
                frmMsgStatusSN.ShowDialog()
            End If
        End With
    End Sub

    Private Sub ImageComboBoxEdit1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImageComboBoxEdit1.SelectedIndexChanged
        ' Index 0 searches by IMEI/serial number and index 1 by user. Both keep txtSN editable and
        ' clear and disable the dates, so a stale range cannot linger.
        If ImageComboBoxEdit1.SelectedIndex = 0 Then
            txtSN.ReadOnly = False
            LabelControl9.Text = "IMEI"
            dtTgl_d.Enabled = False : dtTgl_s.Enabled = False
            dtTgl_d.Text = "" : dtTgl_s.Text = ""
        Else
            If ImageComboBoxEdit1.SelectedIndex = 1 Then
                txtSN.ReadOnly = False
                LabelControl9.Text = "User"
                dtTgl_d.Enabled = False : dtTgl_s.Enabled = False
                dtTgl_d.Text = "" : dtTgl_s.Text = ""
            Else
                ' Any other index is date mode. The text box is cleared and locked, and the range
                ' defaults to the first day of the current month through now; on the 15th, for
                ' example, it covers the 1st to the 15th.
                txtSN.ReadOnly = True
                txtSN.Text = ""
                dtTgl_d.Enabled = True : dtTgl_s.Enabled = True
                dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1) : dtTgl_s.DateTime = Now
            End If
        End If
    End Sub

    Private Sub SimpleButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton3.Click
        ' A print preview is built from the current grid contents, with the form's caption as the
        ' page header.
        Dim Printing As New PrintingSystem
        Dim link As New PrintableComponentLink(Printing)
        Dim hf As PageHeaderFooter = TryCast(link.PageHeaderFooter, PageHeaderFooter)
        Printing.Links.Add(link)
        Printing.ShowMarginsWarning = False
        link.Component = grdGrid
        hf.Header.Content.Clear()
        ' The three strings fill the left, centre and right header slots, so the caption appears
        ' centred.
        hf.Header.Content.AddRange(New String() {"", Me.Text, ""})
        hf.Header.Font = New Font("Tahoma", 16, FontStyle.Regular)
        link.Margins.Left = 20
        link.Margins.Right = 20
        ' The larger top margin leaves room for the 16-point header above the grid.
        link.Margins.Top = 60
        link.Margins.Bottom = 20
        link.CreateDocument()
        link.ShowPreview()
    End Sub
End Class
