' Runs a dialog that attaches serial numbers to the sales invoice open in frmPenjualan2. It lists
' the scanned serials from IMEITEMP and screens each new serial before passing it to InputSNJual.
' The shared flag bCtrl_F4 decides the scope: either the single invoice line in txtRecnumBarang,
' or every tracked line of the invoice. Closing the form recalculates the affected lines: it
' recounts quantities from TJUALC, rewrites discount and total, recomputes stock, refreshes the
' customer's credit and removes the invoice's IMEITEMP rows. bOtorisasiF4 is cleared on load and
' on close, so the credit check runs again for the first serial of each session.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports MySql.Data.MySqlClient
Imports BELREVEX.CELLULAR
Imports DevExpress.Utils
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class frmSNJual
    Inherits DevExpress.XtraEditors.XtraForm

    Public WithEvents grdGrid As DevExpress.XtraGrid.GridControl

    ''' <summary>
    ''' Reloads the IMEITEMP rows of the current invoice, and bCari adds the SN LIKE filter from
    ''' txtCariSN. In bCtrl_F4 mode the RECNUM_BARANG condition is left out, so serials of every
    ''' line in the invoice appear.
    ''' </summary>
    Private Sub RefreshGrid(Optional ByVal bCari As Boolean = False)
        Try
            sSQL = "SELECT * FROM IMEITEMP WHERE NO_FAKTUR=@NO_FAKTUR " & IIf(bCtrl_F4, "", " AND RECNUM_BARANG=@RECNUM_BARANG") & " " & IIf(bCari, "AND SN LIKE @SN", "") & " ORDER BY RECNUM"
            daTrading = New MySqlDataAdapter(sSQL, CN)
            daTrading.SelectCommand.Parameters.AddWithValue("@NO_FAKTUR", frmPenjualan2.txtFaktur.Text)
            daTrading.SelectCommand.Parameters.AddWithValue("@RECNUM_BARANG", txtRecnumBarang.Text)
            ' A search text without % is wrapped on both sides, so "ABC" becomes "%ABC%". Text
            ' such as "AB%" is passed unchanged so the user can anchor the match. When bCari is
            ' False the query has no @SN and this value is unused.
            daTrading.SelectCommand.Parameters.AddWithValue("@SN", IIf(txtCariSN.Text.Contains("%"), txtCariSN.Text, "%" & txtCariSN.Text & "%"))
            cbTrading = New MySqlCommandBuilder(daTrading)
            dtTrading = New DataTable
            daTrading.Fill(dtTrading)
            grdGrid.DataSource = dtTrading
            ' Rows are ordered by RECNUM, so moving to the end focuses the most recently scanned
            ' serial.
            GridView1.MoveLast()
            GridView1.MoveNext()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on every close, including Esc and cmdClose. It derives quantities from TJUALC rows, so
    ''' it reflects every insert and deletion made while the dialog was open.
    ''' </summary>
    Private Sub frmSNJual_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim dTot As Double = 0
        bOtorisasiF4 = False

        ' In bCtrl_F4 mode every invoice line flagged TRACKING=1 is recalculated, which is the
        ' flag InputSNJual sets on lines it creates. Otherwise only the line whose RECNUM is in
        ' txtRecnumBarang is recalculated.
        If bCtrl_F4 = True Then
            Dim ds As New DataSet

            sSQL = "SELECT KLP,KODE FROM TJUALB WHERE NO_FAKTUR='" & snNota & "' AND TRACKING=1"
            ds = GetDataSet("TJUALB", sSQL)
            If ds.Tables("TJUALB").Rows.Count > 0 Then
                For i As Integer = 0 To ds.Tables("TJUALB").Rows.Count - 1
                    Dim ds1 As New DataSet
                    Dim Harga, Disc, dTot1, dTot2, dQty As Double
                    ds1 = GetDataSet("TJUALC", "SELECT IFNULL(COUNT(SN),0) AS QTY FROM TJUALC WHERE NO_FAKTUR='" & snNota & "' AND KLP='" & ds.Tables("TJUALB").Rows(i).Item("KLP").ToString & "' AND KODE='" & ds.Tables("TJUALB").Rows(i).Item("KODE").ToString & "'")
                    ' QTY is the count of TJUALC serials for this KLP/KODE. A line with no serials
                    ' gets 0, which also zeroes its discount and total.
                    dQty = ds1.Tables("TJUALC").Rows(0).Item("QTY")
                    Disc = GetFieldValue("TJUALB", "NO_FAKTUR='" & snNota & "' AND KLP='" & ds.Tables("TJUALB").Rows(i).Item("KLP").ToString & "' AND KODE='" & ds.Tables("TJUALB").Rows(i).Item("KODE").ToString & "'", "DISC", "")
                    Harga = GetFieldValue("TJUALB", "NO_FAKTUR='" & snNota & "' AND KLP='" & ds.Tables("TJUALB").Rows(i).Item("KLP").ToString & "' AND KODE='" & ds.Tables("TJUALB").Rows(i).Item("KODE").ToString & "'", "HARGA", "")
                    ' Discount is a percentage of the gross amount. For example, Harga 1,000,000,
                    ' Disc 10 and dQty 3 give dTot1 = 0.1 × 3,000,000 = 300,000 and dTot2 =
                    ' 2,700,000.
                    dTot1 = ((Disc / 100) * (Harga * dQty))
                    dTot2 = ((Harga * dQty) - dTot1)
                    '
                    sSQL = "UPDATE TJUALB SET QTY=" & dQty & ",NILAI_DISC=" & dTot1 & ",TOTAL=" & dTot2 & " WHERE NO_FAKTUR='" & snNota & "' AND KLP='" & ds.Tables("TJUALB").Rows(i).Item("KLP").ToString & "' AND KODE='" & ds.Tables("TJUALB").Rows(i).Item("KODE").ToString & "'"
                    ExecuteSQL(sSQL)
                    ' The line price is written back to MBARANG.JUAL, and then sp_HitungStock is
                    ' called for store sToko and this item.
                    ExecuteSQL("UPDATE MBARANG SET JUAL=" & Harga & " WHERE KLP='" & ds.Tables("TJUALB").Rows(i).Item("KLP").ToString & "' AND KODE='" & ds.Tables("TJUALB").Rows(i).Item("KODE").ToString & "'")
                    sSQL = "CALL sp_HitungStock('" & sToko & "','" & ds.Tables("TJUALB").Rows(i).Item("KLP").ToString & "','" & ds.Tables("TJUALB").Rows(i).Item("KODE").ToString & "')"
                    ExecuteSQL(sSQL)
                Next
            End If
        Else
            Dim ds As New DataSet
            Dim Harga, Disc, dTot1, dTot2, dQty As Double

            ds = GetDataSet("TJUALC", "SELECT IFNULL(COUNT(SN),0) AS QTY FROM TJUALC WHERE NO_FAKTUR='" & snNota & "' AND RECNUM_BARANG='" & txtRecnumBarang.Text & "'")
            ' Same recount, but scoped by RECNUM_BARANG so serials on other lines of the same item
            ' are not counted. This branch also resets HPP to 0 and uses the shared snKLP/snKode
            ' for the MBARANG and stock updates.
            dQty = ds.Tables("TJUALC").Rows(0).Item("QTY")
            Harga = GetFieldValue("TJUALB", "NO_FAKTUR='" & snNota & "' AND RECNUM='" & txtRecnumBarang.Text & "'", "HARGA", "")
            Disc = GetFieldValue("TJUALB", "NO_FAKTUR='" & snNota & "' AND RECNUM='" & txtRecnumBarang.Text & "'", "DISC", "")
            dTot1 = ((Disc / 100) * (Harga * dQty))
            dTot2 = ((Harga * dQty) - dTot1)
            '
            sSQL = "UPDATE TJUALB SET HPP=0,QTY=" & dQty & ",NILAI_DISC=" & dTot1 & ",TOTAL=" & dTot2 & " WHERE NO_FAKTUR='" & snNota & "' AND RECNUM='" & txtRecnumBarang.Text & "'"
            ExecuteSQL(sSQL)
            ExecuteSQL("UPDATE MBARANG SET JUAL=" & Harga & " WHERE KLP='" & snKLP & "' AND KODE='" & snKode & "'")
            sSQL = "CALL sp_HitungStock('" & sToko & "','" & snKLP & "','" & snKode & "')"
            ExecuteSQL(sSQL)
        End If
        dTot = GetFieldValue("TJUALB", "NO_FAKTUR='" & snNota & "' AND RECNUM='" & txtRecnumBarang.Text & "'", "TOTAL", "")
        ' The customer's credit figures are refreshed only after the line totals have been
        ' rewritten.
        Call UpdateBatasKreditPelanggan(frmPenjualan2.txtPelanggan.Text)
        ' IMEITEMP rows exist only while the dialog is open, so all rows for this invoice are
        ' purged here. bCtrl_F4 is cleared so the next opening starts in single-line mode.
        ExecuteSQL("DELETE FROM IMEITEMP WHERE NO_FAKTUR='" & snNota & "'")
        bCtrl_F4 = False
    End Sub

    ''' <summary>
    ''' Shows the item named by snKLP/snKode as the group caption, opens the entry tab and loads the
    ''' grid.
    ''' </summary>
    Private Sub frmSNJual_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        bOtorisasiF4 = False
        txtKlp.Text = snKLP
        txtKode.Text = snKode

        GroupControl1.Text = GetFieldValue("MBARANG", "KLP='" & txtKlp.Text & "' AND KODE='" & txtKode.Text & "'", "NAMA", "").ToString
        XtraTabControl1.SelectedTabPageIndex = 0
        Call RefreshGrid()
    End Sub

    Private Sub frmSNJual_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        txtSerial.Focus()
    End Sub

    Private Sub GridView1_Click(sender As Object, e As System.EventArgs) Handles GridView1.Click
        ' Copies the clicked row's SN and INPOS into the entry boxes so a following delete targets
        ' that serial.
        txtSerial.Text = Convert.ToString(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "SN"))
        txtInpos.Text = Convert.ToString(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "INPOS"))
    End Sub

    Private Sub GridView1_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        Dim column As DevExpress.XtraGrid.Columns.GridColumn = e.Column
        ' ROW_NO is a display-only counter: list index 0 shows "1.", and a negative index, which
        ' is not a data-source row, shows the row count.
        If column.Name = "ROW_NO" Then
            If (e.ListSourceRowIndex >= 0) Then
                e.DisplayText = (e.ListSourceRowIndex + 1).ToString() & "."
            Else
                e.DisplayText = GridView1.RowCount.ToString() & "."
            End If
        End If

    End Sub

    ''' <summary>
    ''' Esc closes the form, which triggers the FormClosing recalculation, and F1 opens the serial
    ''' prompt. F3 and F4 focus and select the search and serial boxes. F5, F6, F7 and F9 switch to
    ''' tab pages 0, 1, 3 and 4.
    ''' </summary>
    Private Sub frmSNJual_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F1 Then
            cmdPrompt.PerformClick()
        ElseIf e.KeyCode = Keys.F3 Then
            txtCariSN.Focus()
            txtCariSN.Focus()
            txtCariSN.SelectionStart = 0
            txtCariSN.SelectionLength = txtCariSN.Text.Length
        ElseIf e.KeyCode = Keys.F4 Then
            XtraTabControl1.SelectedTabPageIndex = 0
            txtSerial.Focus()
            txtSerial.Focus()
            txtSerial.SelectionStart = 0
            txtSerial.SelectionLength = txtSerial.Text.Length
        ElseIf e.KeyCode = Keys.F5 Then
            XtraTabControl1.SelectedTabPageIndex = 0
        ElseIf e.KeyCode = Keys.F6 Then
            XtraTabControl1.SelectedTabPageIndex = 1
        ElseIf e.KeyCode = Keys.F7 Then
            XtraTabControl1.SelectedTabPageIndex = 3
        ElseIf e.KeyCode = Keys.F9 Then
            XtraTabControl1.SelectedTabPageIndex = 4

        End If
    End Sub

    Private Sub cmdClose_Click(sender As System.Object, e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' An empty box is ignored, and a serial whose STATUS_SN.SERVICE is "Y" in any case is rejected
    ''' with the error sound. A serial with no STATUS_SN row passes this check and is judged by
    ''' InputSNJual.
    ''' </summary>
    Private Sub cmdOK_Click(sender As System.Object, e As System.EventArgs) Handles cmdOK.Click
        If txtSerial.Text = "" Then
            Exit Sub
        End If

        Dim sField As String = "NO_FAKTUR"
        Dim sStatus As String

        ' LIMIT 1 keeps only the first STATUS_SN row if the serial appears more than once.
        Dim daStatus As New MySqlDataAdapter("SELECT SERVICE FROM STATUS_SN WHERE SN=@SN LIMIT 1", CN)
        daStatus.SelectCommand.Parameters.AddWithValue("@SN", txtSerial.Text)
        Dim dtStatus As New DataTable
        daStatus.Fill(dtStatus)
        If dtStatus.Rows.Count > 0 Then
            sStatus = dtStatus.Rows(0).Item("SERVICE").ToString
        Else
            sStatus = ""
        End If
        If sStatus.ToUpper = "Y" Then
            fPlaySound(Application.StartupPath & "\Sound\Error.wav")
            StatusSN(txtSerial.Text, "", False)
            txtSerial.Focus()
            txtSerial.SelectionStart = 0
            txtSerial.SelectionLength = txtSerial.Text.Length
        Else
            InputSNJual()
            ' Beep sounds whenever InputSNJual was reached, including when it rejected the serial.
            Beep()
        End If
    End Sub

End Class
