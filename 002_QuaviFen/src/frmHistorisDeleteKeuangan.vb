' Lets a user look up rows of the DELETE_KEUANGAN table by user name, voucher or invoice number,
' list them newest first in a grid and open a print preview of that grid. ImageComboBoxEdit1
' chooses which column txtSN is matched against, and every handler branches on its SelectedIndex
' in the same 0, 1, 2 order. Values reach txtSN by typing or through ShowPrompt pick lists, which
' open from the edit button, from F1, or from Enter on an empty box. RefreshGrid runs the search
' when Enter is pressed on filled text or SimpleButton2 is clicked, and the print button renders
' whatever rows the grid then shows.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrintingLinks
Imports DevExpress.XtraEditors
Imports MySql.Data.MySqlClient

Public Class frmHistorisDeleteKeuangan
    ''' <summary>
    ''' Result of the latest search, replaced by a new table on each RefreshGrid and bound to
    ''' grdGrid.
    ''' </summary>
    Private dtRetail As DataTable
    Private daRetail As MySqlDataAdapter
    Private cbRetail As MySqlCommandBuilder

    ''' <summary>
    ''' Checks that the box is filled and asks bValidFieldValue about the chosen column's condition,
    ''' then fills a new DataTable with the matching rows and binds it to grdGrid. An exception from
    ''' the database shows its message, and the grid keeps its earlier rows because DataSource is
    ''' set only after Fill succeeds.
    ''' </summary>
    Private Sub RefreshGrid()
        Try
            ' An empty box stops the search here, and the message names the current search column
            ' taken from LabelControl9.
            If txtSN.Text = "" Then
                MsgBox("Cari " & LabelControl9.Text & " dahulu..")
                txtSN.Focus()
                Exit Sub
            End If
            ' Each value passes through MySqlHelper.EscapeString before it is placed in quotes, so
            ' a quote inside it does not end the SQL literal. With an index outside 0 to 2 no case
            ' matches and this check is skipped.
            Select Case ImageComboBoxEdit1.SelectedIndex
                Case 0
                    'nama user
                    If Not bValidFieldValue("DELETE_KEUANGAN", "USER_NAME='" & MySqlHelper.EscapeString(txtSN.Text) & "'") Then
                        MsgBox("User tidak ditemukan.")
                        txtSN.Focus()
                        Exit Sub
                    End If
                Case 1
                    'voucher 
                    If Not bValidFieldValue("DELETE_KEUANGAN", "VOUCHER='" & MySqlHelper.EscapeString(txtSN.Text) & "'") Then
                        MsgBox("Voucher tidak ditemukan.")
                        txtSN.Focus()
                        Exit Sub
                    End If
                Case 2
                    'no faktur
                    If Not bValidFieldValue("DELETE_KEUANGAN", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtSN.Text) & "'") Then
                        MsgBox("No Faktur tidak ditemukan.")
                        txtSN.Focus()
                        Exit Sub
                    End If
            End Select
            ' A second pass over the same index adds the WHERE clause; with an index outside 0 to
            ' 2 the query keeps no WHERE and returns every row of the table.
            sSQL = "SELECT * FROM DELETE_KEUANGAN "
            Select Case ImageComboBoxEdit1.SelectedIndex
                Case 0
                    'nama user
                    sSQL = sSQL & "WHERE USER_NAME='" & MySqlHelper.EscapeString(txtSN.Text) & "' "
                Case 1
                    'voucher 
                    sSQL = sSQL & "WHERE VOUCHER='" & MySqlHelper.EscapeString(txtSN.Text) & "' "
                Case 2
                    'no faktur
                    sSQL = sSQL & "WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtSN.Text) & "' "
            End Select

            ' Newest deletions appear first.
            sSQL = sSQL & "ORDER BY TGL_DELETE DESC"
            daRetail = New MySqlDataAdapter(sSQL, CN)
            cbRetail = New MySqlCommandBuilder(daRetail)
            dtRetail = New DataTable
            daRetail.Fill(dtRetail)
            grdGrid.DataSource = dtRetail
            ' Selecting the whole text after a search lets the next typed value replace it at
            ' once.
            txtSN.Focus()
            txtSN.SelectionStart = 0
            txtSN.SelectionLength = txtSN.Text.Length
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Opens a pick list over DELETE_KEUANGAN for the selected column; when ShowPrompt returns
    ''' True, the first entry of sValues goes into txtSN. The grid is not refreshed here, so the
    ''' user still presses Enter or SimpleButton2 to search.
    ''' </summary>
    Private Sub txtSN_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSN.ButtonClick
        Select Case ImageComboBoxEdit1.SelectedIndex
            Case 0
                'nama user
                If ShowPrompt("Prompt User", "SELECT USER_NAME,TGL_DELETE,VOUCHER,NO_FAKTUR FROM DELETE_KEUANGAN", "DELETE_KEUANGAN", New String() {"User Name", "Tanggal Delete", "Voucher", "No Faktur"}, False, New String() {"USER_NAME"}, New Integer() {400, 200, 200, 200}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtSN.Text = sValues(0)
                End If
            Case 1
                'voucher 
                If ShowPrompt("Prompt Voucher", "SELECT VOUCHER,USER_NAME,TGL_DELETE FROM DELETE_KEUANGAN", "DELETE_KEUANGAN", New String() {"Voucher", "User Name", "Tanggal Delete"}, False, New String() {"VOUCHER"}, New Integer() {150, 400, 150}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtSN.Text = sValues(0)
                End If
            Case 2
                'no faktur
                If ShowPrompt("Prompt No Faktur", "SELECT NO_FAKTUR,USER_NAME,TGL_DELETE FROM DELETE_KEUANGAN", "DELETE_KEUANGAN", New String() {"No Faktur", "User Name", "Tanggal Delete"}, False, New String() {"VOUCHER"}, New Integer() {150, 400, 150}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtSN.Text = sValues(0)
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Enter on an empty box opens the same pick list as the edit button, and Enter with text runs
    ''' RefreshGrid. F1 opens the pick list whatever the box holds.
    ''' </summary>
    Private Sub txtSN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSN.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtSN.Text = "" Then
                Select Case ImageComboBoxEdit1.SelectedIndex
                    Case 0
                        'nama user
                        If ShowPrompt("Prompt User", "SELECT USER_NAME,TGL_DELETE,VOUCHER,NO_FAKTUR FROM DELETE_KEUANGAN", "DELETE_KEUANGAN", New String() {"User Name", "Tanggal Delete", "Voucher", "No Faktur"}, False, New String() {"USER_NAME"}, New Integer() {400, 200, 200, 200}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                            txtSN.Text = sValues(0)
                        End If
                    Case 1
                        'voucher 
                        If ShowPrompt("Prompt Voucher", "SELECT VOUCHER,USER_NAME,TGL_DELETE FROM DELETE_KEUANGAN", "DELETE_KEUANGAN", New String() {"Voucher", "User Name", "Tanggal Delete"}, False, New String() {"VOUCHER"}, New Integer() {150, 400, 150}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                            txtSN.Text = sValues(0)
                        End If
                    Case 2
                        'no faktur
                        If ShowPrompt("Prompt No Faktur", "SELECT NO_FAKTUR,USER_NAME,TGL_DELETE FROM DELETE_KEUANGAN", "DELETE_KEUANGAN", New String() {"No Faktur", "User Name", "Tanggal Delete"}, False, New String() {"VOUCHER"}, New Integer() {150, 400, 150}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                            txtSN.Text = sValues(0)
                        End If
                End Select
            Else
                RefreshGrid()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            Select Case ImageComboBoxEdit1.SelectedIndex
                Case 0
                    'nama user
                    If ShowPrompt("Prompt User", "SELECT USER_NAME,TGL_DELETE,VOUCHER,NO_FAKTUR FROM DELETE_KEUANGAN", "DELETE_KEUANGAN", New String() {"User Name", "Tanggal Delete", "Voucher", "No Faktur"}, False, New String() {"USER_NAME"}, New Integer() {400, 200, 200, 200}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                        txtSN.Text = sValues(0)
                    End If
                Case 1
                    'voucher 
                    If ShowPrompt("Prompt Voucher", "SELECT VOUCHER,USER_NAME,TGL_DELETE FROM DELETE_KEUANGAN", "DELETE_KEUANGAN", New String() {"Voucher", "User Name", "Tanggal Delete"}, False, New String() {"VOUCHER"}, New Integer() {150, 400, 150}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                        txtSN.Text = sValues(0)
                    End If
                Case 2
                    'no faktur
                    If ShowPrompt("Prompt No Faktur", "SELECT NO_FAKTUR,USER_NAME,TGL_DELETE FROM DELETE_KEUANGAN", "DELETE_KEUANGAN", New String() {"No Faktur", "User Name", "Tanggal Delete"}, False, New String() {"VOUCHER"}, New Integer() {150, 400, 150}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                        txtSN.Text = sValues(0)
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Escape closes the form, as SimpleButton1 does.
    ''' </summary>
    Private Sub frmHistorisDeleteKeuangan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmHistorisDeleteKeuangan_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Me.Close()
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        RefreshGrid()
    End Sub

    ''' <summary>
    ''' Fills the ROW_NO column with a 1-based counter: list row 0 shows "1." and row 4 shows "5.".
    ''' Rows with a negative ListSourceRowIndex are not data rows, so they show GridView6.RowCount
    ''' instead, for example "25." when the view counts 25 rows.
    ''' </summary>
    Private Sub GridView6_CustomColumnDisplayText(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView6.CustomColumnDisplayText
        Select Case e.Column.Name
            Case "ROW_NO"
                If e.ListSourceRowIndex >= 0 Then
                    e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
                Else
                    e.DisplayText = GridView6.RowCount.ToString & "."
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Keeps the label in step with the search column, and RefreshGrid quotes this label in its
    ''' empty-input message. Any index other than 0 or 1, including none selected, is labeled No
    ''' Faktur.
    ''' </summary>
    Private Sub ImageComboBoxEdit1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImageComboBoxEdit1.SelectedIndexChanged
        If ImageComboBoxEdit1.SelectedIndex = 0 Then
            LabelControl9.Text = "User Name"
        ElseIf ImageComboBoxEdit1.SelectedIndex = 1 Then
            LabelControl9.Text = "Voucher"
        Else
            LabelControl9.Text = "No Faktur"
        End If
    End Sub

    ''' <summary>
    ''' Builds a print preview of grdGrid with the form's title in the page header, using narrow
    ''' side and bottom margins and a taller top margin that leaves room for that header.
    ''' </summary>
    Private Sub SimpleButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton3.Click
        Dim printSystem As New PrintingSystem()
        ' Create a link to specify GridControl as a component to be exported and linked. 
        Dim link As New PrintableComponentLink(printSystem)
        ' TryCast gives Nothing if the link's PageHeaderFooter is some other type, so the header
        ' lines below depend on it being a PageHeaderFooter.
        Dim header As PageHeaderFooter = TryCast(link.PageHeaderFooter, PageHeaderFooter)
        printSystem.Links.Add(link)

        ' Stops the preview from asking about margins that fall outside the printer's printable
        ' area.
        printSystem.ShowMarginsWarning = False

        link.Component = grdGrid

        header.Header.Content.Clear()
        ' The three strings fill the left, center and right header slots, so only the center slot
        ' shows the form's title.
        header.Header.Content.AddRange(New String() {"", Me.Text, ""})
        header.Header.Font = New Font("Tahoma", 16, FontStyle.Regular)

        ' Specify the report's left and right margins. 
        link.Margins.Left = 20
        link.Margins.Right = 20
        ' Specify the report's top margin. 
        link.Margins.Top = 60

        ' Specify the report's bottom margin. 
        link.Margins.Bottom = 20
        ' The document is built from the grid's current rows here, and it must exist before
        ' ShowPreview can display it.
        link.CreateDocument()
        link.ShowPreview()
    End Sub

End Class
