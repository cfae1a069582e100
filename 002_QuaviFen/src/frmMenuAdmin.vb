' Runs one of seven batch repair jobs over stock records, chosen by RadioGroup1 when SimpleButton5
' is clicked. Each job builds a query in the shared sSQL string and loads its rows through
' GetDataSet. For each row it either works out a value, mostly with GetHargaBeli_SN_SetelahRefund
' from an SN and INPOS, and writes it back with ExecuteSQL, or calls UpdateStatusAkhirSN. The
' default frmProgress instance is sized to the row count, stepped once per row, then closed after
' a completion message. txtSN limits the jobs at indexes 0 and 3 to one serial number, and its
' handlers fill it from a prompt and show the matching item name.
Imports BELREVEX.cellular
Imports MySql.Data.MySqlClient
Public Class frmMenuAdmin
    ''' <summary>
    ''' SimpleButton4 only closes the form; it does not undo writes a job has already made.
    ''' </summary>
    Private Sub SimpleButton4_Click(sender As Object, e As EventArgs) Handles SimpleButton4.Click
        Me.Close()
    End Sub

    Private Sub frmMenuAdmin_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Each index matches the option order in RadioGroup1; an index outside 0 to 6, such as -1 when
    ''' nothing is selected, runs nothing.
    ''' </summary>
    Private Sub SimpleButton5_Click(sender As Object, e As EventArgs) Handles SimpleButton5.Click
        Select Case RadioGroup1.SelectedIndex
            Case 0      'Hitung Ulang HPP Harga Nol di Lap. Persediaan Akhir Karena Transfer Gudang.
                HitungUlangHPPNol()
            Case 1      'Hitung Ulang Harga Modal Retur Jual di L> PA
                HitungUlangHargaModalReturJual()
            Case 2      'Hitung Ulang Semua Imei di Master IMEI 
                HitungSemuaIMEI()
            Case 3      'Fix Imei di Ganti Service Pelanggan
                FixImeiGantiService()
            Case 4      'Hitung Ulang HPP Status SN
                HitungUlangHPPStatusSN()
            Case 5      'Hitung Ulang HPP Persediaan Akhir
                HitungUlangHPPPersediaanAkhir()
            Case 6      'Fix Imei dari Imei di Lap. Persediaan Akhir
                FixImeiDariPersediaanAkhir()
        End Select
    End Sub

    ''' <summary>
    ''' Recomputes HARGA and TOTAL for TTRANSFERGUDANGB lines whose HARGA is zero, joined to their
    ''' SN rows in TTRANSFERGUDANGC; when txtSN has text, only that SN is processed. If no rows
    ''' match, no progress form or message appears.
    ''' </summary>
    Private Sub HitungUlangHPPNol()     'Hitung Ulang HPP Harga Nol di Lap. Persediaan Akhir Karena Transfer Gudang.
        Try
            sSQL = "SELECT B.*,C.SN AS SN_C,C.INPOS AS INPOS_C FROM TTRANSFERGUDANGB B INNER JOIN TTRANSFERGUDANGC C ON B.RECNUM=C.RECNUM_BARANG WHERE B.HARGA=0 "
            ' The text is escaped with MySqlHelper.EscapeString before it goes inside the quoted
            ' literal, and the trailing space keeps the clause apart from anything appended later.
            If Me.txtSN.Text <> "" Then sSQL &= "AND C.SN='" & MySqlHelper.EscapeString(Me.txtSN.Text) & "' " & vbCrLf
            Dim dsX As New DataSet
            ' GetDataSet returns a DataSet whose table carries the name given as its first
            ' argument, and the loop reads the rows by that same name.
            dsX = GetDataSet("GD", sSQL)
            If dsX.Tables("GD").Rows.Count > 0 Then
                ' The bar's maximum equals the row count and each row steps it once, so it ends
                ' full when every row is processed.
                frmProgress.Show(Me)
                frmProgress.Text = "Hitung Ulang Transfer Gudang :"
                frmProgress.PB.Properties.Minimum = 0
                frmProgress.PB.Properties.Maximum = dsX.Tables("GD").Rows.Count
                frmProgress.PB.Properties.Step = 1
                frmProgress.PB.Position = 0
                ' A transfer line with several SN rows appears once per SN in the join, so its
                ' RECNUM is updated several times and the price from the SN processed last is the
                ' one kept.
                For i = 0 To dsX.Tables("GD").Rows.Count - 1
                    Dim _SN As String = dsX.Tables("GD").Rows(i)("SN_C").ToString
                    Dim _RECNUM As String = dsX.Tables("GD").Rows(i)("RECNUM").ToString
                    Dim _INPOS As String = dsX.Tables("GD").Rows(i)("INPOS_C").ToString
                    Dim _QTY As String = CDbl(dsX.Tables("GD").Rows(i)("QTY"))
                    Dim _HPP As Double = GetHargaBeli_SN_SetelahRefund(_SN, _INPOS)
                    ' TOTAL is QTY times the new price; for example, QTY 2 and HPP 1250.5 give
                    ' TOTAL 2501. Both values are formatted with the invariant culture, so the
                    ' decimal separator is a dot whatever the Windows locale.
                    sSQL = "UPDATE TTRANSFERGUDANGB SET HARGA='" & _HPP.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',TOTAL='" & (CDbl(_QTY) * _HPP).ToString(System.Globalization.CultureInfo.InvariantCulture) & "' WHERE RECNUM='" & _RECNUM & "' "
                    ExecuteSQL(sSQL)
                    frmProgress.lblInfo.Text = dsX.Tables("GD").Rows(i)("NAMA").ToString & " : " & _SN
                    frmProgress.lblInfo.Update()
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                Next
                ' MsgBox is modal, so the progress form stays visible until the user dismisses the
                ' message.
                MsgBox("Proses selesai.", vbInformation)
                frmProgress.Close()
            End If
        Catch ex As Exception
            ' On an error the progress form is closed and the message shown. Rows already updated
            ' keep their new values, because no transaction wraps the loop here.
            frmProgress.Close()
            MsgBox(ex.Message, vbCritical)
        End Try
    End Sub
    ''' <summary>
    ''' Recomputes HARGA in STATUS_SN for every row whose JFORM is '4', using the SN and INPOS of
    ''' that row.
    ''' </summary>
    Private Sub HitungUlangHargaModalReturJual()        'Hitung Ulang Harga Modal Retur Jual di LP
        Try
            sSQL = "SELECT SN,INPOS FROM STATUS_SN WHERE JFORM='4'"
            Dim dsX As New DataSet
            dsX = GetDataSet("STATUS_SN", sSQL)
            If dsX.Tables("STATUS_SN").Rows.Count > 0 Then
                frmProgress.Show(Me)
                frmProgress.Text = "Hitung Ulang Harga Modal Retur Jual :"
                frmProgress.PB.Properties.Minimum = 0
                frmProgress.PB.Properties.Maximum = dsX.Tables("STATUS_SN").Rows.Count
                frmProgress.PB.Properties.Step = 1
                frmProgress.PB.Position = 0
                For i = 0 To dsX.Tables("STATUS_SN").Rows.Count - 1
                    Dim _SN As String = dsX.Tables("STATUS_SN").Rows(i)("SN").ToString
                    Dim _INPOS As String = dsX.Tables("STATUS_SN").Rows(i)("INPOS").ToString
                    Dim _HPP As String = GetHargaBeli_SN_SetelahRefund(_SN, _INPOS)
                    ' The WHERE clause matches on SN alone, so if STATUS_SN holds several rows for
                    ' one SN, they all receive the value computed from the current row's INPOS.
                    sSQL = "UPDATE STATUS_SN SET HARGA='" & _HPP.ToString(System.Globalization.CultureInfo.InvariantCulture) & "' WHERE SN='" & _SN & "' "
                    ExecuteSQL(sSQL)
                    frmProgress.lblInfo.Text = _SN
                    frmProgress.lblInfo.Update()
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                Next
                MsgBox("Proses selesai.", vbInformation)
                frmProgress.Close()
            End If
        Catch ex As Exception
            frmProgress.Close()
            MsgBox(ex.Message, vbCritical)
        End Try
    End Sub

    ''' <summary>
    ''' Calls UpdateStatusAkhirSN for every STATUS_SN row whose HARGA is zero; the recalculation
    ''' itself lives in that routine.
    ''' </summary>
    Private Sub HitungSemuaIMEI()       'Hitung Ulang Semua Imei di Master IMEI 
        Try
            sSQL = "SELECT SN,INPOS FROM STATUS_SN WHERE HARGA=0"
            Dim dsX As New DataSet
            dsX = GetDataSet("GD", sSQL)
            If dsX.Tables("GD").Rows.Count > 0 Then
                frmProgress.Show(Me)
                frmProgress.Text = "Hitung Ulang Semua Stock IMEI"
                frmProgress.PB.Properties.Minimum = 0
                frmProgress.PB.Properties.Maximum = dsX.Tables("GD").Rows.Count
                frmProgress.PB.Properties.Step = 1
                frmProgress.PB.Position = 0
                For i = 0 To dsX.Tables("GD").Rows.Count - 1
                    Dim _SN As String = dsX.Tables("GD").Rows(i)("SN").ToString
                    UpdateStatusAkhirSN(_SN)
                    frmProgress.lblInfo.Text = _SN
                    frmProgress.lblInfo.Update()
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                Next
                MsgBox("Proses selesai.", vbInformation)
                frmProgress.Close()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs in two phases that share one progress form. The first reprices TGANTIRETUR2B rows whose
    ''' HPP_RETUR is zero and whose SN_RETUR differs from SN; the second calls UpdateStatusAkhirSN
    ''' for each STATUS_SN row with JFORM 'L1'. Both phases follow the txtSN filter, and the
    ''' completion message appears even when neither phase finds rows.
    ''' </summary>
    Private Sub FixImeiGantiService()       'Fix Imei di Ganti Service Pelanggan
        ' The form is shown before the Try so that it exists for both phases, and each phase
        ' resets the bar's range for its own row count.
        frmProgress.Show(Me)
        Try
            sSQL = "SELECT * FROM TGANTIRETUR2B WHERE HPP_RETUR=0 AND SN_RETUR<>SN" & vbCrLf
            If Me.txtSN.Text <> "" Then sSQL &= "AND SN_RETUR='" & MySqlHelper.EscapeString(Me.txtSN.Text) & "' " & vbCrLf
            Dim dsX As New DataSet
            dsX = GetDataSet("SN", sSQL)
            If dsX.Tables("SN").Rows.Count > 0 Then
                frmProgress.Text = "Fix IMEI HPP Nol :"
                frmProgress.PB.EditValue = 0
                frmProgress.PB.Properties.Minimum = 0
                frmProgress.PB.Properties.Maximum = dsX.Tables("SN").Rows.Count
                frmProgress.PB.Properties.Step = 1
                frmProgress.PB.Position = 0
                For i = 0 To dsX.Tables("SN").Rows.Count - 1
                    ' This Try around each row lets a failing row be skipped while the loop goes
                    ' on; a skipped row does not step the bar.
                    Try
                        Dim _SN_RETUR As String = dsX.Tables("SN").Rows(i)("SN_RETUR").ToString
                        Dim _SN As String = dsX.Tables("SN").Rows(i)("SN").ToString
                        Dim _INPOS As String = dsX.Tables("SN").Rows(i)("INPOS").ToString
                        ' The price starts from the original SN and its INPOS, not from SN_RETUR.
                        Dim _HPP As Double = GetHargaBeli_SN_SetelahRefund(_SN, _INPOS)
                        Dim _RECNUM As String = dsX.Tables("SN").Rows(i)("RECNUM").ToString
                        ' This pauses only when a debugger is attached and this one SN_RETUR is
                        ' reached; in a normal run the check has no effect.
                        If _SN_RETUR = "868026039314980" AndAlso Debugger.IsAttached Then
                            Debugger.Break()
                        End If
                        ' When the original SN yields zero, look for an earlier TGANTIRETUR2B row,
                        ' with a smaller INPOS, in which this SN was itself the SN_RETUR, and take
                        ' that row's SN and INPOS. Only the first returned row is used and only
                        ' one step back is taken. For example, if A was replaced by B and B by C,
                        ' then while pricing B's row a zero for B leads back to A.
                        If _HPP = 0 Then
                            sSQL = "SELECT * FROM TGANTIRETUR2B WHERE SN_RETUR='" & _SN & "' AND INPOS_RETUR<'" & _INPOS & "'"
                            Dim dsX2 As New DataSet
                            dsX2 = GetDataSet("SN2", sSQL)
                            If dsX2.Tables("SN2").Rows.Count > 0 Then
                                'Ada Retur Sebelumnya
                                _SN = dsX2.Tables("SN2").Rows(0)("SN").ToString
                                _INPOS = dsX2.Tables("SN2").Rows(0)("INPOS").ToString
                                _HPP = GetHargaBeli_SN_SetelahRefund(_SN, _INPOS)
                            End If
                        End If
                        ' The update always targets the RECNUM of the current row, even when the
                        ' price came from an earlier record. UpdateStatusAkhirSN then runs for the
                        ' replacement SN, not for the SN used for pricing.
                        sSQL = "UPDATE TGANTIRETUR2B SET HPP_RETUR='" & _HPP.ToString(System.Globalization.CultureInfo.InvariantCulture) & "' WHERE RECNUM='" & _RECNUM & "' "
                        ExecuteSQL(sSQL)
                        UpdateStatusAkhirSN(_SN_RETUR)
                        ' Counts down, so with 5 rows the label shows 5, 4, 3, 2, 1. It shows _SN,
                        ' which may be the earlier record's SN after the fallback.
                        frmProgress.lblInfo.Text = CStr(dsX.Tables("SN").Rows.Count - i) & ". " & _SN
                        frmProgress.lblInfo.Update()
                        frmProgress.PB.PerformStep()
                        frmProgress.PB.Update()
                    Catch ex As Exception
                    End Try
                Next
            End If
        Catch ex As Exception
        End Try

        ' This second phase is independent of the first: an error in either phase still leads to
        ' the completion message below.
        Try
            sSQL = "SELECT SN FROM STATUS_SN WHERE JFORM='L1'"
            If Me.txtSN.Text <> "" Then sSQL &= "AND SN='" & MySqlHelper.EscapeString(Me.txtSN.Text) & "' " & vbCrLf
            Dim dsX As New DataSet
            dsX = GetDataSet("SN", sSQL)
            If dsX.Tables("SN").Rows.Count > 0 Then
                frmProgress.Text = "Fix IMEI di Ganti Service Pelanggan :"
                frmProgress.PB.EditValue = 0
                frmProgress.PB.Properties.Minimum = 0
                frmProgress.PB.Properties.Maximum = dsX.Tables("SN").Rows.Count
                frmProgress.PB.Properties.Step = 1
                frmProgress.PB.Position = 0
                For i = 0 To dsX.Tables("SN").Rows.Count - 1
                    Dim _SN As String = dsX.Tables("SN").Rows(i)("SN").ToString
                    UpdateStatusAkhirSN(_SN)
                    frmProgress.lblInfo.Text = CStr(dsX.Tables("SN").Rows.Count - i) & ". " & _SN
                    frmProgress.lblInfo.Update()
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                Next
            End If
        Catch ex As Exception
        End Try
        MsgBox("Proses selesai.", vbInformation)
        frmProgress.Close()
    End Sub

    ''' <summary>
    ''' Rewrites HPP in STATUS_SN for every row with MK 'M', taken in SN order, using each row's SN
    ''' and INPOS.
    ''' </summary>
    Private Sub HitungUlangHPPStatusSN()       'Hitung Ulang HPP Status SN 
        Try
            sSQL = "SELECT SN,INPOS FROM STATUS_SN WHERE MK='M' ORDER BY SN"
            Dim dsX As New DataSet
            dsX = GetDataSet("GD", sSQL)
            If dsX.Tables("GD").Rows.Count > 0 Then
                frmProgress.Show(Me)
                frmProgress.Text = "Hitung Ulang HPP Status SN :"
                frmProgress.PB.Properties.Minimum = 0
                frmProgress.PB.Properties.Maximum = dsX.Tables("GD").Rows.Count
                frmProgress.PB.Properties.Step = 1
                frmProgress.PB.Position = 0
                For i = 0 To dsX.Tables("GD").Rows.Count - 1
                    Dim _SN As String = dsX.Tables("GD").Rows(i)("SN").ToString
                    Dim _INPOS As String = dsX.Tables("GD").Rows(i)("INPOS").ToString
                    ' As in HitungUlangHargaModalReturJual, the WHERE clause uses SN only, so
                    ' every row for that SN gets the value from the row being processed.
                    sSQL = "UPDATE STATUS_SN SET HPP='" & GetHargaBeli_SN_SetelahRefund(_SN, _INPOS) & "' WHERE SN='" & _SN & "'"
                    ExecuteSQL(sSQL)
                    ' Counts down to zero, so 4 rows show 3, 2, 1, 0.
                    frmProgress.lblInfo.Text = CStr(dsX.Tables("GD").Rows.Count - 1 - i) & " : " & _SN
                    frmProgress.lblInfo.Update()
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                Next
                MsgBox("Proses selesai.", vbInformation)
                frmProgress.Close()
            End If
        Catch ex As Exception
            frmProgress.Close()
            MsgBox(ex.Message, vbCritical)
        End Try
    End Sub

    ''' <summary>
    ''' Runs four repair passes over zero-cost rows: TTRANSFERGUDANGB, TRETURJUALC, TRETURJUAL2C and
    ''' TGANTIRETUR2B. Each pass has its own Try, so a failure ends only that pass. The progress
    ''' form is reused and reset for each pass, and the closing message always appears.
    ''' </summary>
    Private Sub HitungUlangHPPPersediaanAkhir()    'Hitung Ulang HPP Persediaan Akhir ( Transfer Gudang, Retur Jual, Ganti Service Pelanggan )
        frmProgress.Show(Me)
        Try
            ' Unlike HitungUlangHPPNol, this pass ignores txtSN and orders the rows by SN.
            sSQL = "SELECT B.*,C.SN AS SN_C,C.INPOS AS INPOS_C FROM TTRANSFERGUDANGB B INNER JOIN TTRANSFERGUDANGC C ON B.RECNUM=C.RECNUM_BARANG WHERE B.HARGA=0 ORDER BY C.SN"
            Dim dsX As New DataSet
            dsX = GetDataSet("GD", sSQL)
            If dsX.Tables("GD").Rows.Count > 0 Then
                frmProgress.Text = "Hitung Ulang HPP di Transfer Gudang :"
                frmProgress.PB.Properties.Minimum = 0
                frmProgress.PB.Properties.Maximum = dsX.Tables("GD").Rows.Count
                frmProgress.PB.Properties.Step = 1
                frmProgress.PB.Position = 0
                For i = 0 To dsX.Tables("GD").Rows.Count - 1
                    Dim _SN As String = dsX.Tables("GD").Rows(i)("SN_C").ToString
                    Dim _RECNUM As String = dsX.Tables("GD").Rows(i)("RECNUM").ToString
                    Dim _INPOS As String = dsX.Tables("GD").Rows(i)("INPOS_C").ToString
                    ' A row is left unchanged when bValidFieldValue returns True for a TBELIC row
                    ' with the same SN and a greater INPOS. Skipped rows do not step the bar, so
                    ' it can stop short of full.
                    If bValidFieldValue("TBELIC", "SN='" & _SN & "' AND INPOS>'" & _INPOS & "'") Then Continue For
                    Dim _QTY As String = CDbl(dsX.Tables("GD").Rows(i)("QTY"))
                    Dim _HPP As Double = GetHargaBeli_SN_SetelahRefund(_SN, _INPOS)
                    sSQL = "UPDATE TTRANSFERGUDANGB SET HARGA='" & _HPP.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',TOTAL='" & (CDbl(_QTY) * _HPP).ToString(System.Globalization.CultureInfo.InvariantCulture) & "' WHERE RECNUM='" & _RECNUM & "' "
                    ExecuteSQL(sSQL)
                    frmProgress.lblInfo.Text = CStr(dsX.Tables("GD").Rows.Count - 1 - i) & " : " & _SN
                    frmProgress.lblInfo.Update()
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                Next
            End If
        Catch ex As Exception
        End Try

        Try
            ' TRETURJUALC rows with zero HPP_SN get the value for their own SN and INPOS, written
            ' back by RECNUM.
            sSQL = "SELECT SN,INPOS,RECNUM FROM TRETURJUALC WHERE HPP_SN=0 ORDER BY SN"
            Dim dsX As New DataSet
            dsX = GetDataSet("TRETURJUALC", sSQL)
            If dsX.Tables("TRETURJUALC").Rows.Count > 0 Then
                frmProgress.Text = "Hitung Ulang HPP di Retur Jual :"
                frmProgress.PB.Properties.Minimum = 0
                frmProgress.PB.Properties.Maximum = dsX.Tables("TRETURJUALC").Rows.Count
                frmProgress.PB.Properties.Step = 1
                frmProgress.PB.Position = 0
                For i = 0 To dsX.Tables("TRETURJUALC").Rows.Count - 1
                    Dim _SN As String = dsX.Tables("TRETURJUALC").Rows(i)("SN").ToString
                    Dim _RECNUM As String = dsX.Tables("TRETURJUALC").Rows(i)("RECNUM").ToString
                    Dim _INPOS As String = dsX.Tables("TRETURJUALC").Rows(i)("INPOS").ToString
                    sSQL = "UPDATE TRETURJUALC SET HPP_SN='" & GetHargaBeli_SN_SetelahRefund(_SN, _INPOS) & "' WHERE RECNUM='" & _RECNUM & "' "
                    ExecuteSQL(sSQL)
                    frmProgress.lblInfo.Text = CStr(dsX.Tables("TRETURJUALC").Rows.Count - 1 - i) & " : " & _SN
                    frmProgress.lblInfo.Update()
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                Next
            End If
        Catch ex As Exception
        End Try

        Try
            ' Same pass for TRETURJUAL2C rows with zero HPP_SN.
            sSQL = "SELECT SN,INPOS,RECNUM FROM TRETURJUAL2C WHERE HPP_SN=0 ORDER BY SN"
            Dim dsX As New DataSet
            dsX = GetDataSet("TRETURJUAL2C", sSQL)
            If dsX.Tables("TRETURJUAL2C").Rows.Count > 0 Then
                frmProgress.Text = "Hitung Ulang HPP di Retur Service Pelanggan :"
                frmProgress.PB.Properties.Minimum = 0
                frmProgress.PB.Properties.Maximum = dsX.Tables("TRETURJUAL2C").Rows.Count
                frmProgress.PB.Properties.Step = 1
                frmProgress.PB.Position = 0
                For i = 0 To dsX.Tables("TRETURJUAL2C").Rows.Count - 1
                    Dim _SN As String = dsX.Tables("TRETURJUAL2C").Rows(i)("SN").ToString
                    Dim _RECNUM As String = dsX.Tables("TRETURJUAL2C").Rows(i)("RECNUM").ToString
                    Dim _INPOS As String = dsX.Tables("TRETURJUAL2C").Rows(i)("INPOS").ToString
                    sSQL = "UPDATE TRETURJUAL2C SET HPP_SN='" & GetHargaBeli_SN_SetelahRefund(_SN, _INPOS) & "' WHERE RECNUM='" & _RECNUM & "' "
                    ExecuteSQL(sSQL)
                    frmProgress.lblInfo.Text = CStr(dsX.Tables("TRETURJUAL2C").Rows.Count - 1 - i) & " : " & _SN
                    frmProgress.lblInfo.Update()
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                Next
            End If
        Catch ex As Exception
        End Try

        Try
            ' SN_RETUR is aliased to SN so the loop reads it under that name. The price is
            ' therefore computed from the replacement SN with the row's INPOS, whereas
            ' FixImeiGantiService starts from the original SN.
            sSQL = "SELECT SN_RETUR AS SN,INPOS,RECNUM FROM TGANTIRETUR2B WHERE HPP_RETUR=0 ORDER BY SN_RETUR"
            Dim dsX As New DataSet
            dsX = GetDataSet("TGANTIRETUR2B", sSQL)
            If dsX.Tables("TGANTIRETUR2B").Rows.Count > 0 Then
                frmProgress.Text = "Hitung Ulang HPP di Ganti Service Pelanggan :"
                frmProgress.PB.Properties.Minimum = 0
                frmProgress.PB.Properties.Maximum = dsX.Tables("TGANTIRETUR2B").Rows.Count
                frmProgress.PB.Properties.Step = 1
                frmProgress.PB.Position = 0
                For i = 0 To dsX.Tables("TGANTIRETUR2B").Rows.Count - 1
                    Dim _SN As String = dsX.Tables("TGANTIRETUR2B").Rows(i)("SN").ToString
                    Dim _RECNUM As String = dsX.Tables("TGANTIRETUR2B").Rows(i)("RECNUM").ToString
                    Dim _INPOS As String = dsX.Tables("TGANTIRETUR2B").Rows(i)("INPOS").ToString
                    sSQL = "UPDATE TGANTIRETUR2B SET HPP_RETUR='" & GetHargaBeli_SN_SetelahRefund(_SN, _INPOS) & "' WHERE RECNUM='" & _RECNUM & "' "
                    ExecuteSQL(sSQL)
                    frmProgress.lblInfo.Text = CStr(dsX.Tables("TGANTIRETUR2B").Rows.Count - 1 - i) & " : " & _SN
                    frmProgress.lblInfo.Update()
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                Next
            End If
        Catch ex As Exception
        End Try
        MsgBox("Proses selesai.", vbInformation)
        frmProgress.Close()
    End Sub

    ''' <summary>
    ''' Calls UpdateStatusAkhirSN for every SN listed in LPERSEDIAANAKHIR, with no filter, so an SN
    ''' listed twice is processed twice.
    ''' </summary>
    Private Sub FixImeiDariPersediaanAkhir()       'Fix Imei dari Imei di Lap. Persediaan Akhir
        Try
            sSQL = "SELECT SN FROM LPERSEDIAANAKHIR"
            Dim dsX As New DataSet
            dsX = GetDataSet("SN", sSQL)
            If dsX.Tables("SN").Rows.Count > 0 Then
                frmProgress.Show(Me)
                frmProgress.Text = "Fix Imei dari Imei di Lap. Persediaan Akhir"
                frmProgress.PB.Properties.Minimum = 0
                frmProgress.PB.Properties.Maximum = dsX.Tables("SN").Rows.Count
                frmProgress.PB.Properties.Step = 1
                frmProgress.PB.Position = 0
                For i = 0 To dsX.Tables("SN").Rows.Count - 1
                    Dim _SN As String = dsX.Tables("SN").Rows(i)("SN").ToString
                    UpdateStatusAkhirSN(_SN)
                    frmProgress.lblInfo.Text = _SN
                    frmProgress.lblInfo.Update()
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                Next
                MsgBox("Proses selesai.", vbInformation)
                frmProgress.Close()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtSN_EditValueChanged(sender As Object, e As EventArgs) Handles txtSN.EditValueChanged
        ' Shows the item name for the typed SN. It reads KLP and KODE from the STATUS_SN row with
        ' that SN, then reads NAMA from the MBARANG row with the same KLP and KODE. This runs on
        ' every edit, so each keystroke costs four lookup calls.
        If bValidFieldValue("STATUS_SN", "SN='" & MySqlHelper.EscapeString(Me.txtSN.Text) & "'") Then
            Me.lblNamaBarang.Text = GetFieldValue("MBARANG", "KLP='" & GetFieldValue("STATUS_SN", "SN='" & MySqlHelper.EscapeString(Me.txtSN.Text) & "'", "KLP", "").ToString & "' AND KODE='" & GetFieldValue("STATUS_SN", "SN='" & MySqlHelper.EscapeString(Me.txtSN.Text) & "'", "KODE", "").ToString & "'", "NAMA", "").ToString
        Else
            ' The name is cleared whenever bValidFieldValue finds no STATUS_SN row for the text.
            Me.lblNamaBarang.Text = ""
        End If
    End Sub

    Private Sub txtSN_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSN.ButtonClick
        ' When a row is picked, the first entry of the shared sValues array goes into txtSN, which
        ' raises EditValueChanged and refreshes the item name.
        If ShowPrompt("Prompt Serial Number", "SELECT A.SN,B.NAMA FROM STATUS_SN A INNER JOIN MBARANG B ON A.KLP=B.KLP AND A.KODE=B.KODE", "STATUS_SN", {"Serial Number", "Nama"}, False, {"SN"}, {200, 230}, {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "LIMIT 1000", "") Then
            Me.txtSN.Text = sValues(0)
        End If
    End Sub

    Private Sub txtSN_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSN.KeyDown
        ' Enter opens the prompt only when txtSN is empty, so pressing Enter on a typed SN keeps
        ' it; F1 opens the prompt whatever the field holds.
        If e.KeyCode = Keys.Enter Then
            If Me.txtSN.Text = "" Then
                If ShowPrompt("Prompt Serial Number", "SELECT A.SN,B.NAMA FROM STATUS_SN A INNER JOIN MBARANG B ON A.KLP=B.KLP AND A.KODE=B.KODE", "STATUS_SN", {"Serial Number", "Nama"}, False, {"SN"}, {200, 230}, {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "LIMIT 1000", "") Then
                    Me.txtSN.Text = sValues(0)
                End If
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Serial Number", "SELECT A.SN,B.NAMA FROM STATUS_SN A INNER JOIN MBARANG B ON A.KLP=B.KLP AND A.KODE=B.KODE", "STATUS_SN", {"Serial Number", "Nama"}, False, {"SN"}, {200, 230}, {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "LIMIT 1000", "") Then
                Me.txtSN.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub RadioGroup1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RadioGroup1.SelectedIndexChanged
        ' Indexes 0 and 3 are the only jobs that read txtSN, so PanelControl2 is shown for them
        ' and txtSN is cleared so an earlier filter is not reused. For other indexes the panel is
        ' hidden and the text is left as it is, since those jobs never read it.
        Select Case Me.RadioGroup1.SelectedIndex
            Case 0, 3
                Me.PanelControl2.Visible = True
                Me.txtSN.Text = ""
            Case Else
                Me.PanelControl2.Visible = False
        End Select
    End Sub
End Class
