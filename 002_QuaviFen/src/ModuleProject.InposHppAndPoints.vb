' Module helpers that build MySQL text in the shared sSQL variable, run it through GetDataSet,
' ExecuteSQL or GetFieldValue, and reduce the first result row to one value. GetInpos2 finds the
' newest non-empty INPOS before a date across the stock tables. ProsesHPP_GridJual and
' GetHPPReturJual derive a per-unit cost figure, and GetPoinPelanggan nets a customer's points.
' GetINPOS3 reads or seeds a counter row in INPOS2, while FixImeiDiGantiService and
' GetMKReturService read the status history from GetQueryStatusSN. Most routines overwrite sSQL,
' and each one catches exceptions and falls back to an empty, zero or False result.
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports System.Data
Imports BELREVEX.CELLULAR

Partial Module ModuleProject

    ''' <summary>
    ''' Returns the INPOS of the most recent movement of item KLP/KODE dated strictly before TGL,
    ''' searching every stock table in one UNION ALL query, or "" when there is none.
    ''' </summary>
    Public Function GetInpos2(ByVal KLP As String, ByVal KODE As String, ByVal TGL As Date) As String
        Try
            Dim INPOS As String = ""
            ' Both keys are escaped once here because they are pasted into every quoted WHERE
            ' literal below.
            KLP = MySqlHelper.EscapeString(KLP)
            KODE = MySqlHelper.EscapeString(KODE)
            ' Each branch of the derived table T1 yields (TGL, INPOS) pairs. Because the test is
            ' DATE(A.TGL) < TGL, movements on the same calendar day as TGL are left out, whatever
            ' their time.
            sSQL = "SELECT T1.INPOS FROM(" & vbCrLf
            ' The INNER JOIN to MSUPPLIER drops header rows whose supplier code has no master
            ' record. The other supplier and customer branches use the same join.
            sSQL &= "SELECT A.TGL,B.INPOS FROM TPERSEDIAANAWALA A INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE WHERE B.KLP='" & KLP & "' AND B.KODE='" & KODE & "' AND DATE(A.TGL)<'" & TGL.ToString("yyyy/MM/dd") & "' " & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT A.TGL,B.INPOS FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE WHERE B.KLP='" & KLP & "' AND B.KODE='" & KODE & "' AND DATE(A.TGL)<'" & TGL.ToString("yyyy/MM/dd") & "' " & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT A.TGL,B.INPOS FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA WHERE B.KLP='" & KLP & "' AND B.KODE='" & KODE & "' AND DATE(A.TGL)<'" & TGL.ToString("yyyy/MM/dd") & "' " & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT A.TGL,B.INPOS FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE WHERE B.KLP='" & KLP & "' AND B.KODE='" & KODE & "' AND DATE(A.TGL)<'" & TGL.ToString("yyyy/MM/dd") & "' " & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT A.TGL,B.INPOS FROM TRETURJUALA A INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE WHERE B.KLP='" & KLP & "' AND B.KODE='" & KODE & "' AND DATE(A.TGL)<'" & TGL.ToString("yyyy/MM/dd") & "' " & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT A.TGL,B.INPOS FROM TRETURBELIA A INNER JOIN TRETURBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE WHERE B.KLP='" & KLP & "' AND B.KODE='" & KODE & "' AND DATE(A.TGL)<'" & TGL.ToString("yyyy/MM/dd") & "' " & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT A.TGL,B.INPOS FROM TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B on A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & KLP & "' AND B.KODE='" & KODE & "' AND DATE(A.TGL)<'" & TGL.ToString("yyyy/MM/dd") & "' " & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT A.TGL,B.INPOS FROM TTERIMARETURA A INNER JOIN TTERIMARETURB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE WHERE B.KLP='" & KLP & "' AND B.KODE='" & KODE & "' AND DATE(A.TGL)<'" & TGL.ToString("yyyy/MM/dd") & "' " & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT A.TGL,B.INPOS FROM TGANTIRETURA A INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE WHERE B.KLP='" & KLP & "' AND B.KODE='" & KODE & "' AND DATE(A.TGL)<'" & TGL.ToString("yyyy/MM/dd") & "' " & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            ' Only POS invoices with STATUS='BAYAR' count here. The LEFT JOIN keeps invoices whose
            ' customer code has no master row.
            sSQL &= "SELECT A.TGL,B.INPOS FROM TPOSA A INNER JOIN TPOSB B ON A.INV=B.INV LEFT JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE WHERE A.STATUS='BAYAR' AND B.KLP='" & KLP & "' AND B.KODE='" & KODE & "' AND DATE(A.TGL)<'" & TGL.ToString("yyyy/MM/dd") & "' " & vbCrLf
            Dim DS As DataSet
            ' The service branches are appended before the closing parenthesis at the end, so they
            ' take part in the same newest-first ordering.
            Select Case sVersi
                Case eVersi.SERVICE, eVersi.SERVICE_TRADING
                    sSQL &= "UNION ALL" & vbCrLf
                    sSQL &= "SELECT A.TGL,A.INPOS FROM TPOTONGNOTASERVICE A LEFT JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE WHERE A.STOCK='Y' AND A.KLP='" & KLP & "' AND A.KODE='" & KODE & "' AND DATE(A.TGL)<'" & TGL.ToString("yyyy/MM/dd") & "' " & vbCrLf
                    sSQL &= "UNION ALL" & vbCrLf
                    sSQL &= "SELECT A.TGL,A.INPOS FROM TPOTONGNOTASERVICE2 A LEFT JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE WHERE A.STOCK='Y' AND A.KLP='" & KLP & "' AND A.KODE='" & KODE & "' AND DATE(A.TGL)<'" & TGL.ToString("yyyy/MM/dd") & "' " & vbCrLf
                    sSQL &= "UNION ALL" & vbCrLf
                    ' TSWAPSTOCKSERVICE contributes INPOS only when KIRIM is NULL or 'N'. The next
                    ' branch adds INPOS3 for every matching row, so one swap row can appear twice.
                    sSQL &= "SELECT A.TGL,A.INPOS FROM TSWAPSTOCKSERVICE A LEFT JOIN MPELANGGAN ON A.TERIMA=MPELANGGAN.KODE WHERE IFNULL(KIRIM,'N')='N' AND A.KLP='" & KLP & "' AND A.KODE='" & KODE & "' AND DATE(A.TGL)<'" & TGL.ToString("yyyy/MM/dd") & "' " & vbCrLf
                    sSQL &= "UNION ALL" & vbCrLf
                    sSQL &= "SELECT A.TGL,A.INPOS3 AS INPOS FROM TSWAPSTOCKSERVICE A LEFT JOIN MPELANGGAN ON A.TERIMA=MPELANGGAN.KODE WHERE A.KLP='" & KLP & "' AND A.KODE='" & KODE & "' AND DATE(A.TGL)<'" & TGL.ToString("yyyy/MM/dd") & "' " & vbCrLf
                    sSQL &= "UNION ALL" & vbCrLf
                    ' TKEMBALISERVICE rows with an empty SN2 contribute their header INPOS. Rows
                    ' with a non-empty SN2 contribute both INPOS and INPOS2 through the next two
                    ' branches.
                    sSQL &= "SELECT A.TGL,A.INPOS FROM TKEMBALISERVICEA A LEFT JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE INNER JOIN TKEMBALISERVICEB B on A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MILIK_SENDIRI='Y' AND IFNULL(B.SN2,'')='' AND B.KLP='" & KLP & "' AND B.KODE='" & KODE & "' AND DATE(A.TGL)<'" & TGL.ToString("yyyy/MM/dd") & "' " & vbCrLf
                    sSQL &= "UNION ALL" & vbCrLf
                    sSQL &= "SELECT A.TGL,A.INPOS FROM TKEMBALISERVICEA A LEFT JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE INNER JOIN TKEMBALISERVICEB B on A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MILIK_SENDIRI='Y' AND IFNULL(B.SN2,'')<>'' AND B.KLP='" & KLP & "' AND B.KODE='" & KODE & "' AND DATE(A.TGL)<'" & TGL.ToString("yyyy/MM/dd") & "' " & vbCrLf
                    sSQL &= "UNION ALL" & vbCrLf
                    sSQL &= "SELECT A.TGL,A.INPOS2 AS INPOS FROM TKEMBALISERVICEA A LEFT JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE INNER JOIN TKEMBALISERVICEB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MILIK_SENDIRI='Y' AND IFNULL(B.SN2,'')<>'' AND B.KLP='" & KLP & "' AND B.KODE='" & KODE & "' AND DATE(A.TGL)<'" & TGL.ToString("yyyy/MM/dd") & "' " & vbCrLf
                    sSQL &= "UNION ALL" & vbCrLf
                    sSQL &= "SELECT A.TGL,A.INPOS FROM TPENGEMBALIANSERVICEA A LEFT JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE INNER JOIN TPENGEMBALIANSERVICEC B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & KLP & "' AND B.KODE='" & KODE & "' AND DATE(A.TGL)<'" & TGL.ToString("yyyy/MM/dd") & "' " & vbCrLf
            End Select
            ' Null and empty INPOS values are removed before sorting, so an older filled value
            ' wins over a newer blank one. Rows that tie on TGL come back in no defined order.
            sSQL &= ") T1 WHERE IFNULL(T1.INPOS,'')<>'' ORDER BY T1.TGL DESC LIMIT 1" & vbCrLf
            DS = New DataSet
            DS = GetDataSet("INPOS", sSQL)
            ' When no row survives the filter, the initial "" is returned.
            If DS.Tables("INPOS").Rows.Count > 0 Then INPOS = DS.Tables("INPOS").Rows(0)("INPOS").ToString
            Return INPOS
        Catch ex As Exception
            ' A query failure gives the same "" as having no history, so callers cannot tell the
            ' two apart.
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Loads every SN/INPOS row of TJUALC for one sale line by RECNUM_BARANG and prices each SN. It
    ''' returns the lowest price found and shows the progress form while it works.
    ''' </summary>
    Public Function ProsesHPP_GridJual(ByVal RECNUM As String, Optional ByVal bSetelahRefund As Boolean = True) As Double
        Try
            ' Only RECNUM is escaped; it is the single value in this query.
            sSQL = "SELECT SN,INPOS FROM TJUALC WHERE RECNUM_BARANG='" & MySqlHelper.EscapeString(RECNUM) & "' "
            Dim HPP As Double = 0
            Dim DS As New DataSet
            DS = GetDataSet("HPP", sSQL)
            If DS.Tables("HPP").Rows.Count > 0 Then
                frmProgress.Show()
                frmProgress.Text = "Upload IMEI :"
                frmProgress.PB.Properties.Minimum = 0
                frmProgress.PB.Properties.Maximum = DS.Tables("HPP").Rows.Count
                frmProgress.PB.Properties.Step = 1
                frmProgress.PB.Position = 0
                For i As Integer = 0 To DS.Tables("HPP").Rows.Count - 1
                    Dim SN As String = DS.Tables("HPP").Rows(i)("SN").ToString
                    Dim INPOS As String = DS.Tables("HPP").Rows(i)("INPOS").ToString
                    ' IIf evaluates both arguments, so both GetHargaBeli_SN functions run on every
                    ' row. bSetelahRefund only picks which result is used.
                    Dim HARGA As Double = CDbl(IIf(bSetelahRefund, GetHargaBeli_SN_SetelahRefund(SN, INPOS), GetHargaBeli_SN_TanpaRefund(SN, INPOS)))
                    ' The first row seeds HPP and later rows only lower it. For example, prices
                    ' 100, 90 and 120 give 90.
                    If i = 0 Then
                        HPP = HARGA
                    Else
                        If HARGA < HPP Then HPP = HARGA
                    End If
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                    ' The label counts down the rows still to process. With 3 rows it shows 2,
                    ' then 1, then 0, followed by the SN.
                    frmProgress.lblInfo.Text = (DS.Tables("HPP").Rows.Count - 1 - i) & ". " & SN.ToString
                    frmProgress.lblInfo.Update()
                Next
                frmProgress.Close()
            End If
            ' With no TJUALC rows, the progress form is never opened and 0 is returned.
            Return HPP
        Catch ex As Exception
            ' Errors are shown to the user and the result becomes 0.
            MsgBox(ex.Message)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Finds a per-unit HPP for a sales return in three tries: the newest sale to this customer at
    ''' exactly HARGA, then the customer's newest sale of the item at any price, then any TJUALB row
    ''' for the item.
    ''' </summary>
    Public Function GetHPPReturJual(ByVal PELANGGAN As String, ByVal KLP As String, ByVal KODE As String, ByVal HARGA As Double) As Double
        Try
            Dim HPP As Double = 0
            PELANGGAN = MySqlHelper.EscapeString(PELANGGAN)
            KLP = MySqlHelper.EscapeString(KLP)
            KODE = MySqlHelper.EscapeString(KODE)
            ' HARGA is formatted with InvariantCulture so the SQL always uses a '.' decimal point,
            ' e.g. 1500.5 rather than 1500,5. IFNULL turns a NULL HPP/QTY into 0; MySQL also
            ' yields NULL when QTY is 0.
            sSQL = "SELECT IFNULL(B.HPP/B.QTY,0) AS HARGA FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE A.PELANGGAN='" & PELANGGAN & "' AND B.KLP='" & KLP & "' AND B.KODE='" & KODE & "' AND B.HARGA=" & HARGA.ToString(System.Globalization.CultureInfo.InvariantCulture) & " ORDER BY A.TGL DESC LIMIT 1"
            Dim DS As New DataSet
            DS = GetDataSet("TJUALB", sSQL)
            If DS.Tables("TJUALB").Rows.Count > 0 Then
                HPP = CDbl(DS.Tables("TJUALB").Rows(0)("HARGA"))
            Else
                ' The fallback drops the price match and orders by B.RECNUM instead of A.TGL, so
                ' it takes the last inserted detail row.
                sSQL = "SELECT IFNULL(B.HPP/B.QTY,0) AS HARGA FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE A.PELANGGAN='" & PELANGGAN & "' AND B.KLP='" & KLP & "' AND B.KODE='" & KODE & "' ORDER BY B.RECNUM DESC LIMIT 1"
                Dim DS2 As New DataSet
                DS2 = GetDataSet("TJUALB", sSQL)
                If DS2.Tables("TJUALB").Rows.Count > 0 Then
                    HPP = CDbl(DS2.Tables("TJUALB").Rows(0)("HARGA"))
                Else
                    ' This last try no longer filters on the customer; GetFieldValue chooses which
                    ' matching row's HPP/QTY is read.
                    HPP = CDbl(GetFieldValue("TJUALB", "KLP='" & KLP & "' AND KODE='" & KODE & "'", "IFNULL(HPP/QTY,0)", ""))
                End If
            End If
            Return HPP
        Catch ex As Exception
            ' Any failure, including a value CDbl cannot convert, yields 0.
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Returns a customer's net point balance by summing signed totals from each source table.
    ''' </summary>
    Public Function GetPoinPelanggan(ByVal PELANGGAN As String) As Double
        Try
            PELANGGAN = MySqlHelper.EscapeString(PELANGGAN)
            ' Every branch is an aggregate that returns exactly one IFNULL-guarded row, so the
            ' outer SUM always has a value. Sales are positive except those with REF 'AMBIL POIN',
            ' and sales returns are negative. TGANTIRETUR adds, TTUKARTAMBAH adds for TIPE_BARANG
            ' 'M' and subtracts for 'K', and TAMBILPOINB subtracts. Payments of a type whose
            ' MTIPEBAYAR.TIPE is '4' subtract BAYAR. For example, 50 earned, 10 returned and 15
            ' taken leaves 35 - 10 = 25.
            sSQL = "SELECT SUM(T1.POIN) AS POIN FROM(" & vbCrLf
            sSQL &= "SELECT IFNULL(SUM(B.POIN),0) AS POIN FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE A.REF<>'AMBIL POIN' AND A.PELANGGAN='" & PELANGGAN & "' " & vbCrLf
            sSQL &= "UNION ALL " & vbCrLf
            sSQL &= "SELECT IFNULL(SUM(B.POIN)*-1,0) AS POIN FROM TRETURJUALA A INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE A.PELANGGAN='" & PELANGGAN & "' " & vbCrLf
            sSQL &= "UNION ALL " & vbCrLf
            sSQL &= "SELECT IFNULL(SUM(B.POIN),0) AS POIN FROM TGANTIRETURA A INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE A.PELANGGAN='" & PELANGGAN & "' " & vbCrLf
            sSQL &= "UNION ALL " & vbCrLf
            sSQL &= "SELECT IFNULL(SUM(B.POIN),0) AS POIN FROM TTUKARTAMBAHA A INNER JOIN TTUKARTAMBAHB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TIPE_BARANG='M' AND A.PELANGGAN='" & PELANGGAN & "' " & vbCrLf
            sSQL &= "UNION ALL " & vbCrLf
            sSQL &= "SELECT IFNULL(SUM(B.POIN)*-1,0) AS POIN FROM TTUKARTAMBAHA A INNER JOIN TTUKARTAMBAHB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TIPE_BARANG='K' AND A.PELANGGAN='" & PELANGGAN & "' " & vbCrLf
            sSQL &= "UNION ALL " & vbCrLf
            sSQL &= "SELECT IFNULL(SUM(POIN)*-1,0) AS POIN FROM TAMBILPOINB WHERE PELANGGAN='" & PELANGGAN & "' " & vbCrLf
            sSQL &= "UNION ALL " & vbCrLf
            sSQL &= "SELECT IFNULL(SUM(BAYAR)*-1,0) AS POIN FROM TPENERIMAANB A INNER JOIN MTIPEBAYAR B ON A.TIPE_BAYAR=B.KODE WHERE B.TIPE='4' AND A.PELANGGAN='" & PELANGGAN & "' " & vbCrLf
            sSQL &= ") T1 " & vbCrLf
            Dim DS As New DataSet
            DS = GetDataSet("POIN", sSQL)
            If DS.Tables("POIN").Rows.Count > 0 Then
                Return CDbl(DS.Tables("POIN").Rows(0)("POIN"))
            End If
            Return 0
        Catch ex As Exception
            ' Errors give a balance of 0, the same as having no points.
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Returns the URUT stored in INPOS2 for BATAS. On the first request for a BATAS, it creates
    ''' the row with URUT 1 and returns "1". It never increments URUT itself.
    ''' </summary>
    Public Function GetINPOS3(ByVal Batas As String) As String
        Try
            Dim URUT As String = ""
            Batas = MySqlHelper.EscapeString(Batas)
            If bValidFieldValue("INPOS2", "BATAS='" & Batas & "'") Then
                URUT = GetFieldValue("INPOS2", "BATAS='" & Batas & "'", "URUT", "").ToString
            Else
                ExecuteSQL("INSERT INTO INPOS2(BATAS,URUT) VALUES ('" & Batas & "',1)")
                URUT = "1"
            End If
            Return URUT
        Catch ex As Exception
            ' A failed lookup or insert returns "".
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Reads the status history of SN and uses the JFORM of the last row plus the one before it to
    ''' set MK to 'K' or 'M'. It writes MK in STATUS_SN and the matching MK_RETUR in the detail
    ''' table keyed by BUKTI.
    ''' </summary>
    Sub FixImeiDiGantiService(ByVal SN As String, ByVal BUKTI As String)
        Try
            BUKTI = MySqlHelper.EscapeString(BUKTI)
            Dim SN_LAMA As String = SN
            Dim SN_BARU As String = ""

            ' Rows are read in the order GetQueryStatusSN returns them, and the logic below treats
            ' the last row as the latest status.
            sSQL = GetQueryStatusSN(SN_LAMA, False, True, True)
            Dim DS3 As New DataSet
            DS3 = GetDataSet("SN", sSQL)
            If DS3.Tables("SN").Rows.Count > 0 Then
                Dim last As Integer
                last = DS3.Tables("SN").Rows.Count - 1
                Dim JFORM As String = ""
                JFORM = DS3.Tables("SN").Rows(last)("JFORM").ToString

                Select Case JFORM
                    Case "L1"
                        Dim JFORM1 As String = ""
                        ' With only one history row, Rows(last - 1) is Rows(-1). That throws, and
                        ' the empty Catch ends the routine without any update.
                        JFORM1 = DS3.Tables("SN").Rows(last - 1)("JFORM").ToString

                        Select Case JFORM1
                            ' After an L1 row, previous codes C, A, L, E, L2 and K1 mark the SN
                            ' 'K', and 4A marks it 'M'. Any other code changes nothing.
                            Case "C", "A", "L", "E", "L2"
                                ' The STATUS_SN update filters only on SN, so every STATUS_SN row
                                ' for that SN receives the new MK.
                                ExecuteSQL("UPDATE STATUS_SN SET MK='K' WHERE SN='" & MySqlHelper.EscapeString(SN_LAMA) & "'")
                                ExecuteSQL("UPDATE TGANTIRETUR2B SET MK_RETUR='K' WHERE NO_FAKTUR='" & BUKTI & "' AND SN_RETUR='" & MySqlHelper.EscapeString(SN) & "'")

                            Case "4A"
                                ExecuteSQL("UPDATE STATUS_SN SET MK='M' WHERE SN='" & MySqlHelper.EscapeString(SN_LAMA) & "'")
                                ExecuteSQL("UPDATE TGANTIRETUR2B SET MK_RETUR='M' WHERE NO_FAKTUR='" & BUKTI & "' AND SN_RETUR='" & MySqlHelper.EscapeString(SN) & "'")

                            Case "K1"
                                ExecuteSQL("UPDATE STATUS_SN SET MK='K' WHERE SN='" & MySqlHelper.EscapeString(SN_LAMA) & "'")
                                ExecuteSQL("UPDATE TGANTIRETUR2B SET MK_RETUR='K' WHERE NO_FAKTUR='" & BUKTI & "' AND SN_RETUR='" & MySqlHelper.EscapeString(SN) & "'")
                        End Select

                    Case "M2"
                        ' M2 writes to TGANTIUANGB and N2 to TPOTONGNOTA2B, keyed on SN rather
                        ' than SN_RETUR.
                        Dim JFORM1 As String = ""
                        JFORM1 = DS3.Tables("SN").Rows(last - 1)("JFORM").ToString

                        Select Case JFORM1
                            Case "K1"
                                ExecuteSQL("UPDATE STATUS_SN SET MK='K' WHERE SN='" & MySqlHelper.EscapeString(SN_LAMA) & "'")
                                ExecuteSQL("UPDATE TGANTIUANGB SET MK_RETUR='K' WHERE NO_FAKTUR='" & BUKTI & "' AND SN='" & MySqlHelper.EscapeString(SN) & "'")
                            Case Else
                                ' Leaving here has the same effect as falling through: no table is
                                ' changed for other previous codes.
                                Exit Sub
                        End Select

                    Case "N2"
                        Dim JFORM1 As String = ""
                        JFORM1 = DS3.Tables("SN").Rows(last - 1)("JFORM").ToString

                        Select Case JFORM1
                            ' After an N2 row, only K1 or C as the previous code marks the SN 'K'.
                            Case "K1", "C"
                                ExecuteSQL("UPDATE STATUS_SN SET MK='K' WHERE SN='" & MySqlHelper.EscapeString(SN_LAMA) & "'")
                                ExecuteSQL("UPDATE TPOTONGNOTA2B SET MK_RETUR='K' WHERE NO_FAKTUR='" & BUKTI & "' AND SN='" & MySqlHelper.EscapeString(SN) & "'")
                            Case Else
                                Exit Sub
                        End Select
                End Select
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when the second-to-last status row of SN has JFORM C, A, A2 or N1. It returns
    ''' False for other codes or an empty history.
    ''' </summary>
    Public Function GetMKReturService(ByVal SN As String) As Boolean
        Try
            Dim SN_LAMA As String = SN
            Dim SN_BARU As String = ""

            sSQL = GetQueryStatusSN(SN_LAMA, False, True, True)
            Dim DS3 As New DataSet
            DS3 = GetDataSet("SN", sSQL)
            If DS3.Tables("SN").Rows.Count > 0 Then
                Dim last As Integer
                ' Count - 2 looks one step back from the latest row. With a single row the index
                ' is -1, which throws and is caught as False.
                last = DS3.Tables("SN").Rows.Count - 2
                Dim JFORM As String = ""
                JFORM = DS3.Tables("SN").Rows(last)("JFORM").ToString

                Select Case JFORM
                    Case "C", "A", "A2", "N1"
                        Return True
                End Select
                Return False
            End If
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function GetNumShift_F4() As Integer
        Try
            Dim bSukses As Boolean = True
            ' Puts a fresh connection into the shared ModulGlobal.CON and opens it, so the
            ' transaction below runs on it. The connection is closed again after commit or
            ' rollback.
            ModulGlobal.CON = New MySqlConnection(ModulGlobal.CONNECTION_STRING)
            ModulGlobal.CON.Open()
            Dim TRANS As MySqlTransaction = ModulGlobal.CON.BeginTransaction
            sSQL = ""
            ' The bExecuteSQL result alone decides between Commit and Rollback.
            If Not bExecuteSQL(sSQL, True, False) Then bSukses = False
            If bSukses Then
                TRANS.Commit()
            Else
                TRANS.Rollback()
            End If
            ModulGlobal.CON.Close()
        Catch ex As Exception
        End Try
    End Function

End Module
