' Captures one serial-numbered item for the return document being built on frmPengembalianService,
' reading that parent form's invoice, customer, date, reference and note fields directly. On load
' it either shows an existing TPENGEMBALIANSERVICEB row chosen by sRecnum or starts blank.
' Choosing a serial by typing, the lookup button, Enter on an empty box or F1 fills group, code,
' name and warehouse from status and return tables. Saving runs DataIsValid, then SimpanData,
' which inserts the line, moves the serial's STATUS_SERVICE row, copies the last work order's
' spare parts, totals them into the line's HARGA and refreshes the parent grid.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors.Controls
Public Class frmPengembalianServiceInput
    ''' <summary>
    ''' True once RefreshData has loaded an existing row; SimpanData only writes when it is False.
    ''' </summary>
    Dim bEdit As Boolean = False
    ''' <summary>
    ''' Set by the caller before the form loads; empty means a new line, otherwise it is
    ''' concatenated as-is into the RECNUM filter.
    ''' </summary>
    Public sRecnum As String = ""

    Private Sub frmPengembalianServiceInput_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        txtSN.Focus()
    End Sub

    Private Sub frmPengembalianServiceInput_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If

        ' Enter is turned into Tab to move focus to the next control.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub

    Private Sub frmPengembalianServiceInput_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cmdSimpan.ImageList = frmUtama.ToolbarImageList2
        cmdSimpan.ImageIndex = 6
        cmdKeluar.ImageList = frmUtama.ToolbarImageList2
        cmdKeluar.ImageIndex = 7
        RefreshData()
    End Sub

    ''' <summary>
    ''' Escapes text with MySqlHelper.EscapeString for use inside single-quoted SQL literals, and
    ''' Nothing becomes an empty string; most quoted values built below pass through it.
    ''' </summary>
    Private Function SqlEsc(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return Global.MySql.Data.MySqlClient.MySqlHelper.EscapeString(sValue)
    End Function

    Private Sub ClearForm()
        txtSN.Text = ""
        txtTipeBarang.Text = ""
        txtGrs.Value = 0
    End Sub

    ''' <summary>
    ''' Passing True makes SN and quantity editable and shows the lookup button; False makes them
    ''' read-only and hides it, which is how RefreshData shows a loaded row.
    ''' </summary>
    Private Sub ControlLocked(ByVal blocked As Boolean)
        txtSN.Properties.ReadOnly = Not blocked
        txtSN.Properties.Buttons.Item(0).Visible = blocked
        txtGrs.Properties.ReadOnly = Not blocked
    End Sub

    Private Sub RefreshData()
        Try
            sSQL = "SELECT * FROM TPENGEMBALIANSERVICEB "

            ' With no record number the filter WHERE 1=0 returns an empty table, so the else
            ' branch clears the form for new entry.
            If sRecnum = "" Then
                sSQL = sSQL & "WHERE 1=0"
            Else
                sSQL = sSQL & "WHERE(RECNUM = " & sRecnum & ")"
            End If

            Dim ds As New DataSet
            ds = GetDataSet("TPENGEMBALIANSERVICEB", sSQL)

            If ds.Tables("TPENGEMBALIANSERVICEB").Rows.Count > 0 Then
                txtSN.Text = ds.Tables("TPENGEMBALIANSERVICEB").Rows(0).Item("SN").ToString
                txtKLP.Text = ds.Tables("TPENGEMBALIANSERVICEB").Rows(0).Item("KLP").ToString
                txtKODE.Text = ds.Tables("TPENGEMBALIANSERVICEB").Rows(0).Item("KODE").ToString
                txtTipeBarang.Text = ds.Tables("TPENGEMBALIANSERVICEB").Rows(0).Item("NAMA").ToString
                ' CDbl throws on a DBNull GRS, which lands in the catch with the other fields
                ' already filled and the lock state unchanged.
                txtGrs.Value = CDbl(ds.Tables("TPENGEMBALIANSERVICEB").Rows(0).Item("GRS"))

                ControlLocked(False)
                bEdit = True
            Else
                ClearForm()
                ControlLocked(True)
                bEdit = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly + vbCritical, "Error")
        End Try
    End Sub

    Private Function DataIsValid() As Boolean
        Try
            If txtSN.Text = "" Then
                MsgBox("IMEI tidak boleh kosong.", vbOKOnly + vbInformation, "Pesan")
                txtSN.Focus()
                Return False
            End If

            ' MK is read from STATUS_SN here, a different table from the STATUS_SERVICE check
            ' below, and the value "M" there stops validation.
            If GetFieldValue("STATUS_SN", "SN='" + SqlEsc(txtSN.Text) + "'", "MK", "").ToString = "M" Then
                MsgBox("Barang milik sendiri tidak bisa dilakukan transaksi pengembalian", vbOKOnly + vbInformation)
                txtSN.Focus()
                Return False
            End If

            ' The serial must also have a STATUS_SERVICE row with one of the listed JFORM codes,
            ' MK 'M' and the parent form's customer; this is the same filter the lookup prompt
            ' uses, and on failure StatusService is called with the serial before refusing.
            If bValidFieldValue("STATUS_SERVICE", "SN='" + SqlEsc(txtSN.Text) + "' AND JFORM IN ('S2A','S2B','S2C','S5B','S6','S6B') AND MK='M' AND PELANGGAN='" + SqlEsc(frmPengembalianService.txtPelanggan.Text) + "'") = False Then
                StatusService(txtSN.Text)
                txtSN.Focus()
                Return False
            End If

            ' Finds the latest customer for the serial across service entries and swap-stock
            ' receipts (TERIMA matched on SN2), ordering the union by INPOS descending and keeping
            ' one row. If a swap receipt has a higher INPOS than the service entry, its receiver
            ' is the customer compared; if neither table has the serial, the check is skipped.
            sSQL = "SELECT T1.PELANGGAN FROM(SELECT PELANGGAN,INPOS FROM TSERVICEB WHERE SN='" + SqlEsc(txtSN.Text) + "' " + vbCrLf
            sSQL = sSQL & "UNION ALL" + vbCrLf
            sSQL = sSQL & "SELECT TERIMA AS PELANGGAN,INPOS3 AS INPOS FROM TSWAPSTOCKSERVICE WHERE SN2='" + SqlEsc(txtSN.Text) + "') T1 ORDER BY INPOS DESC LIMIT 1" + vbCrLf

            Dim ds As New DataSet
            ds = GetDataSet("SERVICE", sSQL)
            If ds.Tables("SERVICE").Rows.Count > 0 Then
                ' A plain .NET string comparison, so case and trailing spaces must match the
                ' parent form's customer code exactly.
                If ds.Tables("SERVICE").Rows(0).Item("PELANGGAN").ToString <> frmPengembalianService.txtPelanggan.Text Then
                    MsgBox("Pelanggan tidak sama dengan pelanggan service", vbOKOnly + vbInformation, "Pesan")
                    txtSN.Focus()
                    Return False
                End If
            End If

            Return True
        Catch ex As Exception
            ' Any exception fails validation with a message, so nothing is saved.
            MsgBox(ex.Message, vbOKOnly + vbCritical, "Error")
            Return False
        End Try
    End Function

    Private Sub SimpanData()
        ' Only new lines are written; when bEdit is True the method goes straight to refreshing
        ' the parent grid.
        If bEdit = False Then
            ' One INPOS value is reused for the inserted line and the STATUS_SERVICE update so
            ' both carry the same value.
            Dim sINPOS As String = GetINPOS(txtSN.Text)

            ' HARGA starts at 0 and is replaced below by the spare-part total.
            sSQL = "INSERT INTO TPENGEMBALIANSERVICEB(NO_FAKTUR,KLP,KODE,GD,SN,NAMA,GRS,HARGA,INPOS) VALUES ("
            sSQL = sSQL & "'" & SqlEsc(frmPengembalianService.txtFaktur.Text) & "','" & SqlEsc(txtKLP.Text) & "','" & SqlEsc(txtKODE.Text) & "','" & SqlEsc(txtGD.Text) & "','" & SqlEsc(txtSN.Text) & "','" & SqlEsc(txtTipeBarang.Text) & "'," & txtGrs.Value & ",0,'" & sINPOS & "')"
            ExecuteSQL(sSQL)

            ' Moves the serial's status row to MK 'K' and JFORM 'S7', copying document number,
            ' reference, date formatted yyyy/MM/dd HH:mm:ss, customer code and name, note and
            ' warehouse from the parent form.
            sSQL = "UPDATE STATUS_SERVICE SET MK='K',INPOS='" & sINPOS & "',JFORM='S7',NFORM='Pengembalian Service',BUKTI='" + SqlEsc(frmPengembalianService.txtFaktur.Text) + "',REF='" + SqlEsc(frmPengembalianService.txtRef.Text) + "',"
            sSQL = sSQL + "TGL='" + frmPengembalianService.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") + "',RELASI='" + SqlEsc(frmPengembalianService.txtPelanggan.Text) + "',NRELASI='" + SqlEsc(frmPengembalianService.txtNamaPelanggan.Text) + "',"
            sSQL = sSQL + "KET='" + SqlEsc(frmPengembalianService.txtKet.Text) + "',GD='" + SqlEsc(txtGD.Text) + "' WHERE SN='" & SqlEsc(txtSN.Text) & "'"
            ExecuteSQL(sSQL)

            '---------ADD SWAP SPAREPART--------
            Dim iRecnum As Integer = CInt(GetFieldValue("TPENGEMBALIANSERVICEB", "NO_FAKTUR='" & SqlEsc(frmPengembalianService.txtFaktur.Text) & "'", "MAX(RECNUM)", ""))

            ' The line just inserted is taken as the highest RECNUM under this document number,
            ' and the copied parts are tagged with it.
            AutoloadSparePart(iRecnum)

            ' IFNULL turns an empty sum into 0, so a line with no parts gets HARGA 0; parts
            ' totalling 15000 and 2500 give HARGA 17500.
            sSQL = "SELECT IFNULL(SUM(TOTAL),0) AS HARGA FROM TPENGEMBALIANSERVICEC WHERE NO_FAKTUR='" & SqlEsc(frmPengembalianService.txtFaktur.Text) & "' AND RECNUM_SN='" & iRecnum & "'"
            Dim ds As New DataSet
            ds = GetDataSet("HARGA", sSQL)
            If ds.Tables("HARGA").Rows.Count > 0 Then
                ' InvariantCulture keeps a dot decimal separator in the SQL whatever the Windows
                ' locale.
                sSQL = "UPDATE TPENGEMBALIANSERVICEB SET HARGA=" & CDbl(ds.Tables("HARGA").Rows(0).Item("HARGA")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE NO_FAKTUR='" & SqlEsc(frmPengembalianService.txtFaktur.Text) & "' AND RECNUM='" & iRecnum & "'"
                ExecuteSQL(sSQL)
            End If
        Else

        End If

        ' Runs in both modes so the parent grid reflects the document.
        frmPengembalianService.RefreshGrid(frmPengembalianService.txtFaktur.Text)
    End Sub

    ''' <summary>
    ''' Copies spare parts from the serial's latest work order into TPENGEMBALIANSERVICEC under the
    ''' given line RECNUM, then recalculates stock for each part; on any error it shows a message
    ''' and returns False.
    ''' </summary>
    Private Function AutoloadSparePart(ByVal iRecnum As Integer) As Boolean
        Try
            ' The latest work order is the tkerjaservicea header with the highest INPOS for the
            ' serial; its tkerjaserviceb detail rows are the parts copied, and with no work order
            ' nothing is inserted.
            Dim sINPOS As String = GetFieldValue("tkerjaservicea", "SN='" & SqlEsc(txtSN.Text) & "'", "MAX(INPOS)", "").ToString
            sSQL = "SELECT B.* FROM tkerjaservicea A INNER JOIN tkerjaserviceb B ON A.NO_KERJA=B.NO_KERJA WHERE A.SN='" & SqlEsc(txtSN.Text) & "' AND A.INPOS='" & SqlEsc(sINPOS) & "'"

            Dim ds As New DataSet
            ds = GetDataSet("SP", sSQL)
            If ds.Tables("SP").Rows.Count > 0 Then
                Dim i As Integer = 0
                For i = 0 To ds.Tables("SP").Rows.Count - 1
                    sSQL = "INSERT INTO TPENGEMBALIANSERVICEC(NO_FAKTUR,RECNUM_SN,KLP,KODE,TRACKING,NAMA,TEKS,GD,QTY,SATUAN,HARGA,TOTAL,FLAG,INPOS) VALUES (" + vbCrLf
                    sSQL = sSQL & "'" & SqlEsc(frmPengembalianService.txtFaktur.Text) & "'," & iRecnum & ",'" & SqlEsc(ds.Tables("SP").Rows(i).Item("KLP").ToString) & "'," + vbCrLf
                    sSQL = sSQL & "'" & SqlEsc(ds.Tables("SP").Rows(i).Item("KODE").ToString) & "','" & SqlEsc(ds.Tables("SP").Rows(i).Item("TRACKING").ToString) & "'," + vbCrLf
                    sSQL = sSQL & "'" & SqlEsc(ds.Tables("SP").Rows(i).Item("NAMA").ToString) & "','" & SqlEsc(ds.Tables("SP").Rows(i).Item("TEKS").ToString) & "'," + vbCrLf
                    sSQL = sSQL & "'" & SqlEsc(ds.Tables("SP").Rows(i).Item("GD").ToString) & "'," & CDbl(ds.Tables("SP").Rows(i).Item("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," + vbCrLf
                    sSQL = sSQL & "'" & SqlEsc(ds.Tables("SP").Rows(i).Item("SATUAN").ToString) & "'," & CDbl(ds.Tables("SP").Rows(i).Item("HARGA")).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," + vbCrLf
                    ' Each copied row is flagged 'Y' and gets its own INPOS from GetINPOS keyed by
                    ' group and code joined with a dot, so group AB and code 01 pass AB.01.
                    sSQL = sSQL & CDbl(ds.Tables("SP").Rows(i).Item("TOTAL")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'Y','" & GetINPOS(ds.Tables("SP").Rows(i).Item("KLP").ToString & "." & ds.Tables("SP").Rows(i).Item("KODE").ToString) & "') "
                    ExecuteSQL(sSQL)
                    ' sp_HitungStock runs once per inserted row for store sToko, so a part listed
                    ' twice in the work order is recalculated twice.
                    ExecuteSQL("CALL sp_HitungStock('" & sToko & "','" & SqlEsc(ds.Tables("SP").Rows(i).Item("KLP").ToString) & "','" & SqlEsc(ds.Tables("SP").Rows(i).Item("KODE").ToString) & "')")
                Next
            End If

            Return True
        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly + vbCritical, "Error")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Validation must pass first; after saving the form clears and stays open, so several serials
    ''' can be added one after another.
    ''' </summary>
    Private Sub cmdSimpan_Click(sender As Object, e As EventArgs) Handles cmdSimpan.Click
        If DataIsValid() = False Then Exit Sub
        SimpanData()
        ClearForm()
        txtSN.Focus()
    End Sub

    Private Sub txtSN_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtSN.ButtonClick
        ' The prompt lists only serials matching the JFORM, MK and customer filter that
        ' DataIsValid enforces, and sValues(0) holds the chosen SN; setting txtSN.Text also
        ' triggers txtSN_EditValueChanged, which fills name and warehouse.
        If ShowPrompt("Prompt Serial Number", "SELECT A.SN,A.NAMA FROM STATUS_SERVICE A WHERE A.JFORM IN ('S2A','S2B','S2C','S5B','S6','S6B') AND MK='M' AND A.PELANGGAN='" + SqlEsc(frmPengembalianService.txtPelanggan.Text) + "'", "STATUS_SERVICE", {"Serial Number", "Nama"}, False, {"SN"}, {200, 230}, {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtSN.Text = sValues(0)
            txtKLP.Text = GetFieldValue("STATUS_SERVICE", "SN='" & SqlEsc(sValues(0)) & "'", "KLP", "").ToString
            txtKODE.Text = GetFieldValue("STATUS_SERVICE", "SN='" & SqlEsc(sValues(0)) & "'", "KODE", "").ToString
        End If
    End Sub

    ''' <summary>
    ''' Fires on each edit value change, running three STATUS_SERVICE lookups and a warehouse query
    ''' for the current text.
    ''' </summary>
    Private Sub txtSN_EditValueChanged(sender As Object, e As EventArgs) Handles txtSN.EditValueChanged
        txtKLP.Text = GetFieldValue("STATUS_SERVICE", "SN='" & SqlEsc(txtSN.Text) & "'", "KLP", "").ToString
        txtKODE.Text = GetFieldValue("STATUS_SERVICE", "SN='" & SqlEsc(txtSN.Text) & "'", "KODE", "").ToString
        txtTipeBarang.Text = GetFieldValue("STATUS_SERVICE", "SN='" & SqlEsc(txtSN.Text) & "'", "NAMA", "").ToString

        Dim ds2 As New DataSet
        ' Warehouse is the destination KE_GD of the newest return document, by header date, that
        ' contains the serial; with none, GD is cleared and later saved empty.
        sSQL = "SELECT B.KE_GD FROM TKEMBALISERVICEA A INNER JOIN TKEMBALISERVICEB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.SN='" + SqlEsc(txtSN.Text) + "' ORDER BY A.TGL DESC LIMIT 1"
        ds2 = GetDataSet("TKEMBALISERVICEB", sSQL)
        If ds2.Tables("TKEMBALISERVICEB").Rows.Count > 0 Then
            txtGD.Text = ds2.Tables("TKEMBALISERVICEB").Rows(0).Item("KE_GD").ToString
        Else
            txtGD.Text = ""
        End If
    End Sub

    Private Sub txtSN_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSN.KeyDown
        ' Enter opens the prompt only when the box is empty, while F1 opens it whatever the box
        ' holds.
        If e.KeyCode = Keys.Enter Then
            If txtSN.Text = "" Then
                If ShowPrompt("Prompt Serial Number", "SELECT A.SN,A.NAMA FROM STATUS_SERVICE A WHERE A.JFORM IN ('S2A','S2B','S2C','S5B','S6','S6B') AND MK='M' AND A.PELANGGAN='" + SqlEsc(frmPengembalianService.txtPelanggan.Text) + "'", "STATUS_SERVICE", {"Serial Number", "Nama"}, False, {"SN"}, {200, 230}, {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                    txtSN.Text = sValues(0)
                    txtKLP.Text = GetFieldValue("STATUS_SERVICE", "SN='" & SqlEsc(sValues(0)) & "'", "KLP", "").ToString
                    txtKODE.Text = GetFieldValue("STATUS_SERVICE", "SN='" & SqlEsc(sValues(0)) & "'", "KODE", "").ToString
                End If
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Serial Number", "SELECT A.SN,A.NAMA FROM STATUS_SERVICE A WHERE A.JFORM IN ('S2A','S2B','S2C','S5B','S6','S6B') AND MK='M' AND A.PELANGGAN='" + SqlEsc(frmPengembalianService.txtPelanggan.Text) + "'", "STATUS_SERVICE", {"Serial Number", "Nama"}, False, {"SN"}, {200, 230}, {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtSN.Text = sValues(0)
                txtKLP.Text = GetFieldValue("STATUS_SERVICE", "SN='" & SqlEsc(sValues(0)) & "'", "KLP", "").ToString
                txtKODE.Text = GetFieldValue("STATUS_SERVICE", "SN='" & SqlEsc(sValues(0)) & "'", "KODE", "").ToString
            End If
        End If
    End Sub
End Class
