' Builds report rows for one purchase invoice number typed into txtSN. Each serial on that
' purchase is paired with the first later sale of the same serial. Its cost, sale price,
' difference and percentage are written to LSNLABARUGI, and the button handler then shows
' LSNLabaRugi.repx. The handler calls createTempTable first and opens the report only when it
' returns True. The txtSN handlers fill the box from a lookup prompt over TBELIA, and SqlText
' escapes the text values spliced into every SQL string.
Imports System.Data
Imports BELREVEX.CELLULAR
Public Class frmLapSNLabaRugi
    ''' <summary>
    ''' Doubles backslashes and single quotes so a value can sit inside a quoted SQL literal without
    ''' ending it; for example A'B\C becomes A''B\\C.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        Return Replace(Replace(sValue, "\", "\\"), "'", "''")
    End Function

    Private Function createTempTable() As Boolean
        Try
            ' Clears rows from any earlier run, so the table only ever holds the serials of the
            ' invoice being processed.
            ExecuteSQL("DELETE FROM LSNLABARUGI")

            sSQL = "SELECT B.KLP,B.KODE,B.NAMA,B.NAMA AS PN,C.SN,B.HARGA AS MODAL,C.INPOS " & _
                "FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR " & _
                "INNER JOIN TBELIC C ON B.RECNUM=C.RECNUM_BARANG WHERE A.NO_FAKTUR='" & SqlText(txtSN.Text) & "' ORDER BY C.SN "
            Dim dsBeli As New DataSet
            dsBeli = GetDataSet("BELI", sSQL)
            With dsBeli.Tables("BELI")
                ' With no matching purchase rows, no progress form is shown, nothing is inserted
                ' and the function still returns True, so the report opens on an empty table.
                If .Rows.Count > 0 Then
                    frmProgress.Show(Me)
                    frmProgress.Text = "Proses :"
                    frmProgress.PB.Properties.Minimum = 0
                    ' With Maximum set to Count - 1 and one PerformStep per row, the bar reaches
                    ' its end on the last row; for example, 5 rows give a range of 0 to 4.
                    frmProgress.PB.Properties.Maximum = .Rows.Count - 1
                    frmProgress.PB.Properties.Step = 1
                    frmProgress.PB.Position = 0

                    Dim sKlp As String = ""
                    Dim sKode As String = ""
                    Dim sNama As String = ""
                    Dim sPN As String = ""
                    Dim sSN As String = ""
                    Dim dbMODAL As Double = 0.0
                    Dim dbJUAL As Double = 0.0
                    Dim dbLR As Double = 0.0
                    Dim dbPersen As Double = 0.0
                    Dim sKet As String = ""
                    Dim sInPos As String = ""

                    For i = 0 To .Rows.Count - 1
                        sKlp = .Rows(i)("KLP").ToString
                        sKode = .Rows(i)("KODE").ToString
                        sNama = .Rows(i)("NAMA").ToString
                        sPN = .Rows(i)("PN").ToString
                        sSN = .Rows(i)("SN").ToString
                        ' Assigning MODAL to a Double throws if the column is null, and the Catch
                        ' below turns that into a message and a False result.
                        dbMODAL = .Rows(i)("MODAL")
                        sInPos = .Rows(i)("INPOS").ToString

                        ' Reset for each serial, so a serial with no later sale is inserted with
                        ' zero sale values and an empty KET instead of the previous serial's
                        ' figures.
                        dbJUAL = 0.0
                        dbLR = 0.0
                        dbPersen = 0.0
                        sKet = ""
                        ' Looks for a sale of the same serial whose INPOS sorts after the purchase
                        ' row's INPOS, compared as quoted text. ORDER BY with LIMIT 1 keeps only
                        ' the earliest such sale.
                        sSQL = "SELECT B.HARGA AS JUAL,CONCAT(B.NO_FAKTUR,'    ',DAY(A.TGL),'/',MONTH(A.TGL),'/',YEAR(A.TGL),'    ',MPELANGGAN.NAMA) AS KET " & _
                            "FROM TJUALA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR " & _
                            "INNER JOIN TJUALC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & SqlText(sSN) & "' AND C.INPOS>'" & SqlText(sInPos) & "' ORDER BY C.INPOS LIMIT 1"
                        Dim dsJual As DataSet = GetDataSet("JUAL", sSQL)
                        With dsJual.Tables("JUAL")
                            If .Rows.Count > 0 Then
                                dbJUAL = .Rows(0)("JUAL")
                                ' Worked example: MODAL 800 and JUAL 1000 give LR 200 and PERSEN
                                ' 200 / 1000 * 100 = 20.
                                dbLR = dbJUAL - dbMODAL
                                dbPersen = (dbLR / dbJUAL) * 100
                                sKet = .Rows(0)("KET").ToString
                            End If
                        End With
                        sSQL = "INSERT INTO LSNLABARUGI(KLP,KODE,NAMA,PN,SN,MODAL,JUAL,LABA_RUGI,PERSEN,KET) VALUES (" & vbCrLf
                        ' Numbers are formatted with the invariant culture so the decimal
                        ' separator is always a period whatever the machine's regional settings,
                        ' for example 1234.5 instead of 1234,5.
                        sSQL = sSQL & "'" & SqlText(sKlp) & "','" & SqlText(sKode) & "','" & SqlText(sNama) & "','" & SqlText(sPN) & "','" & SqlText(sSN) & "','" & dbMODAL.ToString(System.Globalization.CultureInfo.InvariantCulture) & "','" & dbJUAL.ToString(System.Globalization.CultureInfo.InvariantCulture) & "','" & dbLR.ToString(System.Globalization.CultureInfo.InvariantCulture) & "','" & dbPersen.ToString(System.Globalization.CultureInfo.InvariantCulture) & "','" & SqlText(sKet) & "') "
                        ExecuteSQL(sSQL)

                        ' Shows how many rows remain after this one; for example, with 3 rows the
                        ' first pass shows "2." followed by the serial.
                        frmProgress.lblInfo.Text = (.Rows.Count - 1 - i).ToString & ". " & sSN
                        frmProgress.lblInfo.Update()

                        frmProgress.PB.PerformStep()
                        frmProgress.PB.Update()
                    Next

                    frmProgress.Close()
                End If
            End With
            Return True
        Catch ex As Exception
            frmProgress.Close()
            MsgBox(ex.Message)
            Return False
        End Try
    End Function
    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton1.Click
        frmProgress2.Show()
        Dim sHeader As String = ""
        ' On failure the second progress form is closed here, and the report is not opened.
        If Not createTempTable() Then
            frmProgress2.Close()
            Exit Sub
        End If
        ' The header text is empty, and the company name read from MSYSTEM is passed to the report
        ' as its NamaPerusahaan parameter.
        ShowReportRibbon(Application.StartupPath & "\Report\LSNLabaRugi.repx", sHeader, New String() {"NamaPerusahaan"}, New String() {GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}, "Print Laporan SN-Laba/Rugi", False, True, "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)

    End Sub

    Private Sub frmLapSNLabaRugi_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub


    
    Private Sub frmLapSNLabaRugi_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Both buttons take their icons from the main form's shared image list, so frmUtama must
        ' already exist when this form loads.
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5

        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        txtSN.Focus()

    End Sub

   
   

    Private Sub SimpleButton2_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub txtFaktur_d_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSN.ButtonClick
        ' Lists purchase invoices with their suppliers, newest first, filtered to the current
        ' store only when bAdaToko is set. The first selected value, NO_FAKTUR, goes into txtSN.
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(Not bAdaToko, "", "WHERE A.TOKO='" & SqlText(sToko) & "' "), "TBELIA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(Not bAdaToko, False, True), {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {1, 1, 1, 1, 1}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtSN.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_d_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSN.KeyDown
        If e.KeyCode = Keys.Enter Then

            ' Enter opens the prompt only when the box is empty or holds an invoice number not
            ' found in TBELIA. Because Or does not short-circuit, the lookup also runs for an
            ' empty box.
            If txtSN.Text = "" Or Not bValidFieldValue("TBELIA", "NO_FAKTUR='" & SqlText(txtSN.Text) & "'") Then
                If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(Not bAdaToko, "", "WHERE A.TOKO='" & SqlText(sToko) & "' "), "TBELIA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(Not bAdaToko, False, True), {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {1, 1, 1, 1, 1}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    txtSN.Text = sValues(0)
                End If
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 opens the same prompt unconditionally, even when txtSN already holds a valid
            ' invoice.
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(Not bAdaToko, "", "WHERE A.TOKO='" & SqlText(sToko) & "' "), "TBELIA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(Not bAdaToko, False, True), {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {1, 1, 1, 1, 1}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtSN.Text = sValues(0)
            End If
        End If
    End Sub
End Class
