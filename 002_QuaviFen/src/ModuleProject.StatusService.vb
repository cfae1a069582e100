' Reports where a serial number stands in the service workflow. StatusService reads the
' STATUS_SERVICE row for a serial number and uses its JFORM code to choose which transaction table
' to query again by the row's BUKTI value. It then appends that document's fields, looked-up
' names, and formatted dates and amounts into one text, which it shows modally in
' frmMessageService. CekSNDariPotongNotaPelanggan instead unions the service transaction tables
' into one timeline for a serial number and reports whether the latest entry before a given INPOS
' is an S4 entry. Both build SQL by concatenation, double backslashes and quotes in every value,
' and read rows through GetDataSet under the table name SN.
Imports DevExpress.XtraEditors
Imports QuaviFen.clsCreateReport
Imports BELREVEX.CELLULAR

Imports System.Reflection
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraEditors.Repository

Partial Module ModuleProject

    ''' <summary>
    ''' Returns True only when the newest timeline entry for sSN whose INPOS is below the given
    ''' INPOS has JFORM S4. No earlier entry, any other JFORM, or any exception all give False, so
    ''' callers cannot tell a failed query from a negative answer.
    ''' </summary>
    Private Function CekSNDariPotongNotaPelanggan(ByVal sSN As String, ByVal INPOS As String) As Boolean
        Try
            ' Doubles each backslash and each single quote so the values can sit inside quoted
            ' literals. For example, O'Neil\ becomes O''Neil\\. Neither replacement adds the other
            ' character, so the two can run in either order.
            sSN = Replace(Replace(sSN, "\", "\\"), "'", "''")
            INPOS = Replace(Replace(INPOS, "\", "\\"), "'", "''")
            Dim sSQL As String = ""
            ' Every branch of the UNION ALL below must return the same 18 columns in the same
            ' order, from LOKASI through KODE. A new branch has to keep that shape or the
            ' statement fails.
            sSQL = "SELECT T1.* FROM(" & vbCrLf
            ' S1 rows come from the header and detail of the order, matched on the detail SN. The
            ' price comes from the detail BIAYA column.
            sSQL += "SELECT '1' AS LOKASI,B.SN,'M' AS MK,B.INPOS,'S1' AS JFORM,'Service Masuk' AS NFORM,A.NO_ORDER AS BUKTI,A.NO_DPP AS REF,A.TGL AS TGL,B.PELANGGAN AS RELASI,NPELANGGAN AS NRELASI,A.GD AS GD,'' AS GD2,B.BIAYA AS HARGA,0 AS DISC,A.KET,'' AS KLP,'' AS KODE FROM TSERVICEA A INNER JOIN TSERVICEB B ON A.NO_ORDER=B.NO_ORDER WHERE B.SN='" & sSN & "'" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' TKERJASERVICEA yields three JFORM codes, split by STATUS_BARANG: '0' gives S2A, '1'
            ' gives S2B, and '2' gives S2C. S2B is tagged LOKASI 3 and the other two LOKASI 1. The
            ' technician name comes from a correlated lookup in MKARYAWAN.
            sSQL += "SELECT '1' AS LOKASI,A.SN,'M' AS MK,A.INPOS,'S2A' AS JFORM,'Pengerjaan Service - Cek Mesin' AS NFORM,A.NO_KERJA AS BUKTI,'' AS REF,A.TGL AS TGL,A.TEKNISI AS RELASI,(SELECT NAMA FROM MKARYAWAN WHERE KODE=A.TEKNISI) AS NRELASI,A.GD_SERVICE AS GD,'' AS GD2,0 AS HARGA,0 AS DISC,A.KET,'' AS KLP,'' AS KODE FROM TKERJASERVICEA A WHERE A.SN='" & sSN & "' AND A.STATUS_BARANG='0'" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL += "SELECT '3' AS LOKASI,A.SN,'M' AS MK,A.INPOS,'S2B' AS JFORM,'Pengerjaan Service - Selesai' AS NFORM,A.NO_KERJA AS BUKTI,'' AS REF,A.TGL AS TGL,A.TEKNISI AS RELASI,(SELECT NAMA FROM MKARYAWAN WHERE KODE=A.TEKNISI) AS NRELASI,A.GD_SERVICE AS GD,'' AS GD2,0 AS HARGA,0 AS DISC,A.KET,'' AS KLP,'' AS KODE FROM TKERJASERVICEA A WHERE A.SN='" & sSN & "' AND A.STATUS_BARANG='1'" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL += "SELECT '1' AS LOKASI,A.SN,'M' AS MK,A.INPOS,'S2C' AS JFORM,'Pengerjaan Service - Gagal/Tolak/Void' AS NFORM,A.NO_KERJA AS BUKTI,'' AS REF,A.TGL AS TGL,A.TEKNISI AS RELASI,(SELECT NAMA FROM MKARYAWAN WHERE KODE=A.TEKNISI) AS NRELASI,A.GD_SERVICE AS GD,'' AS GD2,0 AS HARGA,0 AS DISC,A.KET,'' AS KLP,'' AS KODE FROM TKERJASERVICEA A WHERE A.SN='" & sSN & "' AND A.STATUS_BARANG='2'" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' S3 takes its warehouse from the detail row and the supplier name from MSUPPLIER.
            sSQL += "SELECT '2' AS LOKASI,B.SN,'M' AS MK,B.INPOS,'S3' AS JFORM,'Kirim Service' AS NFORM,A.NO_NOTA AS BUKTI,A.REF AS REF,A.TGL AS TGL,A.SUPP AS RELASI,(SELECT NAMA FROM MSUPPLIER WHERE KODE=A.SUPP) AS NRELASI,B.GD AS GD,'' AS GD2,0 AS HARGA,0 AS DISC,A.KET,'' AS KLP,'' AS KODE FROM TKIRIMSERVICEA A INNER JOIN TKIRIMSERVICEB B ON A.NO_NOTA=B.NO_NOTA WHERE B.SN='" & sSN & "'" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' S4 is the entry this function looks for. Its price is NILAI_SR, and it is the first
            ' branch to fill KLP and KODE.
            sSQL += "SELECT '9' AS LOKASI,A.SN,'M' AS MK,A.INPOS,'S4' AS JFORM,'Potong Nota Service Pelanggan' AS NFORM,A.NO_FAKTUR AS BUKTI,'' AS REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,'' AS NRELASI,A.GD AS GD,'' AS GD2,A.NILAI_SR AS HARGA,0 AS DISC,A.KET1 AS KET,A.KLP AS KLP,A.KODE AS KODE FROM TPOTONGNOTASERVICE A WHERE A.SN='" & sSN & "'" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' S4B has the same shape as S4 but reads TPOTONGNOTASERVICE2. It is tagged MK 'K',
            ' which matters when INPOS values tie in the ORDER BY below.
            sSQL += "SELECT '3' AS LOKASI,A.SN,'K' AS MK,A.INPOS,'S4B' AS JFORM,'Potong Nota Service Supplier' AS NFORM,A.NO_FAKTUR AS BUKTI,'' AS REF,A.TGL AS TGL,A.SUPP AS RELASI,'' AS NRELASI,A.GD AS GD,'' AS GD2,A.NILAI_PR AS HARGA,0 AS DISC,A.KET1 AS KET,A.KLP AS KLP,A.KODE AS KODE FROM TPOTONGNOTASERVICE2 A WHERE A.SN='" & sSN & "'" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' MK here depends on the row: KIRIM='Y' gives 'M' and any other value gives 'K'.
            sSQL += "SELECT '9' AS LOKASI,A.SN,CASE WHEN KIRIM='Y' THEN 'M' ELSE 'K' END AS MK,A.INPOS,'S5' AS JFORM,'Swap Stock Service' AS NFORM,A.NO_FAKTUR AS BUKTI,'' AS REF,A.TGL AS TGL,'' AS RELASI,'' AS NRELASI,'' AS GD,'' AS GD2,0 AS HARGA,0 AS DISC,A.KET1 AS KET,'' AS KLP,'' AS KODE FROM TSWAPSTOCKSERVICE A WHERE A.SN='" & sSN & "'" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' Matches the serial number on the SN2 side of a swap. INPOS3 is not aliased, but a
            ' UNION takes its column names from the first branch, so it is still read as T1.INPOS.
            sSQL += "SELECT '9' AS LOKASI,A.SN2 AS SN,'M' AS MK,A.INPOS3,'S5B' AS JFORM,'Swap Stock Service - Tukar' AS NFORM,A.NO_FAKTUR AS BUKTI,'' AS REF,A.TGL AS TGL,'' AS RELASI,'' AS NRELASI,'' AS GD,'' AS GD2,0 AS HARGA,0 AS DISC,A.KET1 AS KET,'' AS KLP,'' AS KODE FROM TSWAPSTOCKSERVICE A WHERE A.SN2='" & sSN & "'" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' A return with a non-empty SN2 is tagged 'K' and one without is tagged 'M'. IFNULL
            ' also treats NULL as empty.
            sSQL += "SELECT '3' AS LOKASI,B.SN,CASE WHEN IFNULL(B.SN2,'')='' THEN 'M' ELSE 'K' END AS MK,B.INPOS,'S6' AS JFORM,'Service Kembali' AS NFORM,A.NO_FAKTUR AS BUKTI,A.REF AS REF,A.TGL AS TGL,A.SUPP AS RELASI,(SELECT NAMA FROM MSUPPLIER WHERE KODE=A.SUPP) AS NRELASI,B.GD AS GD,'' AS GD2,B.BIAYA AS HARGA,0 AS DISC,A.KET,'' AS KLP,'' AS KODE FROM TKEMBALISERVICEA A INNER JOIN TKEMBALISERVICEB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.SN='" & sSN & "'" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' The extra IFNULL(B.SN2,'')<>'' test means an empty sSN cannot match detail rows
            ' whose SN2 is blank or NULL. This branch uses INPOS2, the KE_GD warehouse and
            ' NILAI_HPP as the price.
            sSQL += "SELECT '3' AS LOKASI,B.SN2 AS SN,'M' AS MK,B.INPOS2 AS INPOS,'S6B' AS JFORM,'Service Kembali - Swap' AS NFORM,A.NO_FAKTUR AS BUKTI,A.REF AS REF,A.TGL AS TGL,A.SUPP AS RELASI,(SELECT NAMA FROM MSUPPLIER WHERE KODE=A.SUPP) AS NRELASI,B.KE_GD AS GD,'' AS GD2,B.NILAI_HPP AS HARGA,0 AS DISC,A.KET,B.KLP AS KLP,B.KODE AS KODE FROM TKEMBALISERVICEA A INNER JOIN TKEMBALISERVICEB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.SN2='" & sSN & "' AND IFNULL(B.SN2,'')<>''" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' The customer name for S7 comes from MPELANGGAN, and the price from the detail HARGA
            ' column.
            sSQL += "SELECT '3' AS LOKASI,B.SN,'K' AS MK,B.INPOS,'S7' AS JFORM,'Pengembalian Service' AS NFORM,A.NO_FAKTUR AS BUKTI,A.REF AS REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,(SELECT NAMA FROM MPELANGGAN WHERE KODE=A.PELANGGAN) AS NRELASI,B.GD AS GD,'' AS GD2,B.HARGA AS HARGA,0 AS DISC,A.KET,'' AS KLP,'' AS KODE FROM TPENGEMBALIANSERVICEA A INNER JOIN TPENGEMBALIANSERVICEB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.SN='" & sSN & "'" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' S8 fills only the identifying columns. Every descriptive column is empty or zero.
            sSQL += "SELECT '3' AS LOKASI,A.SN,'K' AS MK,A.INPOS,'S8' AS JFORM,'Reject Service' AS NFORM,A.NO_ORDER AS BUKTI,'' AS REF,A.TGL AS TGL,'' AS RELASI,'' AS NRELASI,'' AS GD,'' AS GD2,0 AS HARGA,0 AS DISC,'' AS KET,'' AS KLP,'' AS KODE FROM TREJECTSERVICE A WHERE A.SN='" & sSN & "'" & vbCrLf
            sSQL += ") T1" & vbCrLf
            ' Keeps only entries strictly before the given position. INPOS is compared with a
            ' quoted literal, so the ordering follows the column's type and collation.
            sSQL += "WHERE T1.INPOS<'" & INPOS & "'" & vbCrLf
            ' Takes the single latest entry. Ties on INPOS put 'K' before 'M'. For example, with
            ' entries at '005', '007' and '010' and a given INPOS of '010', only '005' and '007'
            ' remain, and the '007' row is returned. If '007' had both an S4 'M' row and an S4B
            ' 'K' row, the S4B row would win and the result would be False.
            sSQL += "ORDER BY T1.INPOS DESC,T1.MK LIMIT 1" & vbCrLf
            Dim DS As New DataSet
            DS = GetDataSet("SN", sSQL)
            If DS.Tables("SN").Rows.Count > 0 Then
                ' Only the JFORM of that one row is tested. An S4 entry further back in time does
                ' not count.
                If DS.Tables("SN").Rows(0)("JFORM").ToString = "S4" Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Catch ex As Exception
            ' Any error, such as a missing table or a failed connection, is reported as False
            ' rather than raised.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Applies the same backslash and quote doubling as the inline Replace calls elsewhere in this
    ''' module. It is used for every value taken from a result row and placed back into SQL.
    ''' </summary>
    Private Function EscapeSqlLiteral(ByVal sValue As String) As String
        Return Replace(Replace(sValue, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Builds and shows a status text for one serial number. The first line is blank, then the SN
    ''' line. An unknown SN shows only a not-found line. A known SN adds the NAMA, NFORM and BUKTI
    ''' columns of the first STATUS_SERVICE row, then details that depend on JFORM. Errors are
    ''' reported in a message box instead of the dialog.
    ''' </summary>
    Public Sub StatusService(ByVal sSN As String)
        Try
            Dim sMessage As String = " " & vbCrLf & "SN : " & sSN & vbCrLf
            ' The escaped copy goes only into SQL. The original sSN is what the user sees in the
            ' message.
            Dim sSNSql As String = Replace(Replace(sSN, "\", "\\"), "'", "''")
            ' The existence check runs before the full read. If it fails, the dialog still opens
            ' and shows the not-found line.
            If bValidFieldValue("STATUS_SERVICE", "SN='" & sSNSql & "'") = False Then
                sMessage += "Serial Number tidak ditemukan" & vbCrLf
            Else
                sSQL = "SELECT * FROM STATUS_SERVICE WHERE SN='" & sSNSql & "'"
                Dim DS As New DataSet
                DS = GetDataSet("SN", sSQL)
                ' Only row 0 is used. If STATUS_SERVICE holds more than one row for the SN, the
                ' others are ignored.
                If DS.Tables("SN").Rows.Count > 0 Then
                    sMessage += DS.Tables("SN").Rows(0)("NAMA").ToString & vbCrLf
                    sMessage += "" & vbCrLf
                    sMessage += ".:: " & DS.Tables("SN").Rows(0)("NFORM").ToString.ToUpper & " ::." & vbCrLf
                    sMessage += DS.Tables("SN").Rows(0)("BUKTI").ToString & vbCrLf
                    ' Each case runs a second query on the table that matches the JFORM code,
                    ' keyed by BUKTI. A code with no case, or a second query that returns no rows,
                    ' leaves the message at the header lines.
                    Select Case DS.Tables("SN").Rows(0)("JFORM").ToString
                        Case "S1" 'Service Masuk Halaman Service>Transaksi>Data Service
                            ' The join returns one row per detail line of the order, but only the
                            ' first row's columns are printed.
                            sSQL = "SELECT * FROM TSERVICEA A INNER JOIN TSERVICEB B ON A.NO_ORDER=B.NO_ORDER WHERE A.NO_ORDER='" & EscapeSqlLiteral(DS.Tables("SN").Rows(0)("BUKTI").ToString) & "'"
                            Dim DS0 As New DataSet
                            DS0 = GetDataSet("SN", sSQL)
                            If DS0.Tables("SN").Rows.Count > 0 Then
                                ' CDate on a NULL column throws, so the exception skips to the
                                ' Catch and no dialog is shown. In the format string, "/" is
                                ' replaced by the current culture's date separator.
                                sMessage += CDate(DS0.Tables("SN").Rows(0)("TGL")).ToString("dd/MM/yyyy") & vbCrLf
                                ' GetFieldValue resolves a code to a name and is given "" as its
                                ' fourth argument. The same call pattern is used for employees,
                                ' suppliers and customers throughout.
                                sMessage += GetFieldValue("MKARYAWAN", "KODE='" & EscapeSqlLiteral(DS0.Tables("SN").Rows(0)("USER_TERIMA").ToString) & "'", "NAMA", "").ToString & vbCrLf
                                sMessage += "" & vbCrLf
                                sMessage += GetFieldValue("MSUPPLIER", "KODE='" & EscapeSqlLiteral(DS0.Tables("SN").Rows(0)("SUPP").ToString) & "'", "NAMA", "").ToString & vbCrLf
                                sMessage += DS0.Tables("SN").Rows(0)("FAKTUR_BELI").ToString & vbCrLf
                                sMessage += CDate(DS0.Tables("SN").Rows(0)("TGL_BELI")).ToString("dd/MM/yyyy") & vbCrLf
                                sMessage += "" & vbCrLf
                                sMessage += GetFieldValue("MPELANGGAN", "KODE='" & EscapeSqlLiteral(DS0.Tables("SN").Rows(0)("PELANGGAN").ToString) & "'", "NAMA", "").ToString & vbCrLf
                                sMessage += DS0.Tables("SN").Rows(0)("FAKTUR_JUAL").ToString & vbCrLf
                                sMessage += CDate(DS0.Tables("SN").Rows(0)("TGL_JUAL")).ToString("dd/MM/yyyy") & vbCrLf
                                sMessage += "" & vbCrLf
                                sMessage += "Kerusakan :" & vbCrLf
                                sMessage += DS0.Tables("SN").Rows(0)("KERUSAKAN1").ToString & vbCrLf
                                sMessage += DS0.Tables("SN").Rows(0)("KERUSAKAN2").ToString & vbCrLf
                                sMessage += DS0.Tables("SN").Rows(0)("KERUSAKAN3").ToString & vbCrLf
                                sMessage += "" & vbCrLf
                                sMessage += "Penyebab :" & vbCrLf
                                ' Semicolon-separated values are reshown as a comma list, so
                                ' "A;B;C" becomes "A, B, C".
                                sMessage += DS0.Tables("SN").Rows(0)("SEBAB_KET").ToString.Replace(";", ", ") & vbCrLf
                                sMessage += "" & vbCrLf
                                sMessage += "Kelengkapan :" & vbCrLf
                                sMessage += DS0.Tables("SN").Rows(0)("KELENGKAPAN_KET").ToString.Replace(";", ", ") & vbCrLf
                            End If
                        ' The three work statuses share one layout, and all three are read from
                        ' TKERJASERVICEA by NO_KERJA.
                        Case "S2A", "S2B", "S2C" 'Pengerjaan Service
                            sSQL = "SELECT * FROM TKERJASERVICEA A WHERE A.NO_KERJA='" & EscapeSqlLiteral(DS.Tables("SN").Rows(0)("BUKTI").ToString) & "'"
                            Dim DS0 As New DataSet
                            DS0 = GetDataSet("SN", sSQL)
                            If DS0.Tables("SN").Rows.Count > 0 Then
                                sMessage += CDate(DS0.Tables("SN").Rows(0)("TGL")).ToString("dd/MM/yyyy") & vbCrLf
                                sMessage += "" & vbCrLf
                                sMessage += "Kerusakan :" & vbCrLf
                                sMessage += DS0.Tables("SN").Rows(0)("KERUSAKAN1").ToString & vbCrLf
                                sMessage += DS0.Tables("SN").Rows(0)("KERUSAKAN2").ToString & vbCrLf
                                sMessage += DS0.Tables("SN").Rows(0)("KERUSAKAN3").ToString & vbCrLf
                                sMessage += "" & vbCrLf
                                sMessage += "Teknisi :" & vbCrLf
                                sMessage += GetFieldValue("MKARYAWAN", "KODE='" & EscapeSqlLiteral(DS0.Tables("SN").Rows(0)("TEKNISI").ToString) & "'", "NAMA", "").ToString & vbCrLf
                                sMessage += "" & vbCrLf
                                sMessage += "Reimbusment :" & vbCrLf
                                sMessage += GetFieldValue("MSUPPLIER", "KODE='" & EscapeSqlLiteral(DS0.Tables("SN").Rows(0)("REIMBUSMENT").ToString) & "'", "NAMA", "").ToString & vbCrLf
                                sMessage += "" & vbCrLf
                                sMessage += "SG. Baut :" & vbCrLf
                                sMessage += DS0.Tables("SN").Rows(0)("BAUT").ToString & vbCrLf
                                sMessage += "" & vbCrLf
                                sMessage += "No. DPP :" & vbCrLf
                                sMessage += DS0.Tables("SN").Rows(0)("NO_DPP").ToString & vbCrLf
                                sMessage += "" & vbCrLf
                                sMessage += DS0.Tables("SN").Rows(0)("KET").ToString & vbCrLf
                            End If
                        Case "S3" 'Kirim Service
                            ' Rows are matched only on NO_NOTA, so the printed detail fields come
                            ' from the first detail row of that nota.
                            sSQL = "SELECT * FROM TKIRIMSERVICEA A INNER JOIN TKIRIMSERVICEB B ON A.NO_NOTA=B.NO_NOTA WHERE A.NO_NOTA='" & EscapeSqlLiteral(DS.Tables("SN").Rows(0)("BUKTI").ToString) & "'"
                            Dim DS0 As New DataSet
                            DS0 = GetDataSet("SN", sSQL)
                            If DS0.Tables("SN").Rows.Count > 0 Then
                                sMessage += CDate(DS0.Tables("SN").Rows(0)("TGL")).ToString("dd/MM/yyyy") & vbCrLf
                                sMessage += "" & vbCrLf
                                sMessage += "Diserahkan oleh :" & vbCrLf
                                sMessage += GetFieldValue("MKARYAWAN", "KODE='" & EscapeSqlLiteral(DS0.Tables("SN").Rows(0)("USER_SERAH").ToString) & "'", "NAMA", "").ToString & vbCrLf
                                sMessage += "" & vbCrLf
                                sMessage += "Kepada :" & vbCrLf
                                sMessage += GetFieldValue("MSUPPLIER", "KODE='" & EscapeSqlLiteral(DS0.Tables("SN").Rows(0)("SUPP").ToString) & "'", "NAMA", "").ToString & vbCrLf
                                sMessage += "" & vbCrLf
                                sMessage += "Tgl. Jtp :" & vbCrLf
                                ' The due date JTGL goes through CDate like the other dates, so a
                                ' NULL there also ends in the error message.
                                sMessage += CDate(DS0.Tables("SN").Rows(0)("JTGL")).ToString("dd/MM/yyyy") & vbCrLf
                                sMessage += "" & vbCrLf
                                sMessage += "Kelengkapan :" & vbCrLf
                                sMessage += DS0.Tables("SN").Rows(0)("KELENGKAPAN_KET").ToString.Replace(";", ", ") & vbCrLf
                            End If
                        Case "S4" 'Potong Nota Pelanggan
                            ' The S4 layout shows the warehouse, the customer name, NILAI_SR and
                            ' two remarks.
                            sSQL = "SELECT * FROM TPOTONGNOTASERVICE A WHERE A.NO_FAKTUR='" & EscapeSqlLiteral(DS.Tables("SN").Rows(0)("BUKTI").ToString) & "'"
                            Dim DS0 As New DataSet
                            DS0 = GetDataSet("SN", sSQL)
                            If DS0.Tables("SN").Rows.Count > 0 Then
                                sMessage += CDate(DS0.Tables("SN").Rows(0)("TGL")).ToString("dd/MM/yyyy") & vbCrLf
                                sMessage += "GD : " & DS0.Tables("SN").Rows(0)("GD").ToString & vbCrLf
                                sMessage += "" & vbCrLf
                                sMessage += "#Pelanggan :" & vbCrLf
                                sMessage += GetFieldValue("MPELANGGAN", "KODE='" & EscapeSqlLiteral(DS0.Tables("SN").Rows(0)("PELANGGAN").ToString) & "'", "NAMA", "").ToString & vbCrLf
                                ' Amounts use "#,##0.00", so 1234.5 prints as 1,234.50 under a
                                ' culture that uses a comma for groups and a dot for decimals.
                                ' CDbl on NULL throws in the same way as CDate does.
                                sMessage += CDbl(DS0.Tables("SN").Rows(0)("NILAI_SR")).ToString("#,##0.00") & vbCrLf
                                sMessage += DS0.Tables("SN").Rows(0)("KET1").ToString & vbCrLf
                                sMessage += DS0.Tables("SN").Rows(0)("KET2").ToString & vbCrLf
                            End If
                        Case "S4B" 'Potong Nota Supplier
                            sSQL = "SELECT * FROM TPOTONGNOTASERVICE2 A WHERE A.NO_FAKTUR='" & EscapeSqlLiteral(DS.Tables("SN").Rows(0)("BUKTI").ToString) & "'"
                            Dim DS0 As New DataSet
                            DS0 = GetDataSet("SN", sSQL)
                            If DS0.Tables("SN").Rows.Count > 0 Then
                                sMessage += CDate(DS0.Tables("SN").Rows(0)("TGL")).ToString("dd/MM/yyyy") & vbCrLf
                                sMessage += "GD : " & DS0.Tables("SN").Rows(0)("GD").ToString & vbCrLf
                                sMessage += "" & vbCrLf
                                sMessage += "#Supplier :" & vbCrLf
                                sMessage += GetFieldValue("MSUPPLIER", "KODE='" & EscapeSqlLiteral(DS0.Tables("SN").Rows(0)("SUPP").ToString) & "'", "NAMA", "").ToString & vbCrLf
                                sMessage += CDbl(DS0.Tables("SN").Rows(0)("NILAI_PR")).ToString("#,##0.00") & vbCrLf
                                sMessage += DS0.Tables("SN").Rows(0)("KET1").ToString & vbCrLf
                                sMessage += DS0.Tables("SN").Rows(0)("KET2").ToString & vbCrLf
                            End If
                        Case "S5" 'Swap Stok Service
                            ' A swap prints both sides. The received unit's source and HPP_PLUS
                            ' come first, then the exchanged unit's SN2, NAMA2, GD2 and HPP_MIN,
                            ' then the net HPP.
                            sSQL = "SELECT * FROM TSWAPSTOCKSERVICE A WHERE A.NO_FAKTUR='" & EscapeSqlLiteral(DS.Tables("SN").Rows(0)("BUKTI").ToString) & "'"
                            Dim DS0 As New DataSet
                            DS0 = GetDataSet("SN", sSQL)
                            If DS0.Tables("SN").Rows.Count > 0 Then
                                sMessage += CDate(DS0.Tables("SN").Rows(0)("TGL")).ToString("dd/MM/yyyy") & vbCrLf
                                sMessage += "GD : " & DS0.Tables("SN").Rows(0)("GD").ToString & vbCrLf
                                sMessage += "" & vbCrLf
                                sMessage += "#Terima Dari :" & vbCrLf
                                sMessage += GetFieldValue("MPELANGGAN", "KODE='" & EscapeSqlLiteral(DS0.Tables("SN").Rows(0)("TERIMA").ToString) & "'", "NAMA", "").ToString & vbCrLf
                                sMessage += DS0.Tables("SN").Rows(0)("FAKTUR_JUAL").ToString & vbCrLf
                                sMessage += CDbl(DS0.Tables("SN").Rows(0)("HPP_PLUS")).ToString("#,##0.00") & vbCrLf
                                sMessage += "" & vbCrLf
                                sMessage += "#Tukar Dengan :" & vbCrLf
                                ' SN2 is printed as stored, and no name lookup is made for it.
                                sMessage += "SN : " & DS0.Tables("SN").Rows(0)("SN2").ToString & vbCrLf
                                sMessage += DS0.Tables("SN").Rows(0)("NAMA2").ToString & vbCrLf
                                sMessage += "GD : " & DS0.Tables("SN").Rows(0)("GD2").ToString & vbCrLf
                                sMessage += DS0.Tables("SN").Rows(0)("FAKTUR_TUKAR").ToString & vbCrLf
                                sMessage += CDbl(DS0.Tables("SN").Rows(0)("HPP_MIN")).ToString("#,##0.00") & vbCrLf
                                sMessage += "" & vbCrLf
                                sMessage += "# (+/-) HPP :" & vbCrLf
                                ' HPP is read straight from the row and is not computed here from
                                ' HPP_PLUS and HPP_MIN.
                                sMessage += CDbl(DS0.Tables("SN").Rows(0)("HPP")).ToString("#,##0.00") & vbCrLf
                                sMessage += DS0.Tables("SN").Rows(0)("KET1").ToString & vbCrLf
                                sMessage += DS0.Tables("SN").Rows(0)("KET2").ToString & vbCrLf
                            End If
                        Case "S6" 'Service Kembali
                            ' As with S3, the header and detail join prints SN2 and BIAYA from the
                            ' first detail row of the document.
                            sSQL = "SELECT * FROM TKEMBALISERVICEA A INNER JOIN TKEMBALISERVICEB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE A.NO_FAKTUR='" & EscapeSqlLiteral(DS.Tables("SN").Rows(0)("BUKTI").ToString) & "'"
                            Dim DS0 As New DataSet
                            DS0 = GetDataSet("SN", sSQL)
                            If DS0.Tables("SN").Rows.Count > 0 Then
                                sMessage += CDate(DS0.Tables("SN").Rows(0)("TGL")).ToString("dd/MM/yyyy") & vbCrLf
                                sMessage += "" & vbCrLf
                                sMessage += "Diterima dari :" & vbCrLf
                                sMessage += GetFieldValue("MSUPPLIER", "KODE='" & EscapeSqlLiteral(DS0.Tables("SN").Rows(0)("SUPP").ToString) & "'", "NAMA", "").ToString & vbCrLf
                                sMessage += "" & vbCrLf
                                sMessage += "Oleh :" & vbCrLf
                                sMessage += GetFieldValue("MKARYAWAN", "KODE='" & EscapeSqlLiteral(DS0.Tables("SN").Rows(0)("TEKNISI").ToString) & "'", "NAMA", "").ToString & vbCrLf
                                sMessage += "" & vbCrLf
                                sMessage += "Pengganti (Swap) :" & vbCrLf
                                sMessage += DS0.Tables("SN").Rows(0)("SN2").ToString & vbCrLf
                                sMessage += "" & vbCrLf
                                sMessage += "Biaya :" & vbCrLf
                                sMessage += CDbl(DS0.Tables("SN").Rows(0)("BIAYA")).ToString("#,##0.00") & vbCrLf
                            End If
                        Case "S7" 'Pengembalian Service
                            ' The S7 layout shows the customer, the handing-over employee, the GRS
                            ' value and the price.
                            sSQL = "SELECT * FROM TPENGEMBALIANSERVICEA A INNER JOIN TPENGEMBALIANSERVICEB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE A.NO_FAKTUR='" & EscapeSqlLiteral(DS.Tables("SN").Rows(0)("BUKTI").ToString) & "'"
                            Dim DS0 As New DataSet
                            DS0 = GetDataSet("SN", sSQL)
                            If DS0.Tables("SN").Rows.Count > 0 Then
                                sMessage += CDate(DS0.Tables("SN").Rows(0)("TGL")).ToString("dd/MM/yyyy") & vbCrLf
                                sMessage += "" & vbCrLf
                                sMessage += "Ke Pelanggan :" & vbCrLf
                                sMessage += GetFieldValue("MPELANGGAN", "KODE='" & EscapeSqlLiteral(DS0.Tables("SN").Rows(0)("PELANGGAN").ToString) & "'", "NAMA", "").ToString & vbCrLf
                                sMessage += "" & vbCrLf
                                sMessage += "User :" & vbCrLf
                                sMessage += GetFieldValue("MKARYAWAN", "KODE='" & EscapeSqlLiteral(DS0.Tables("SN").Rows(0)("USER_SERAH").ToString) & "'", "NAMA", "").ToString & vbCrLf
                                sMessage += "" & vbCrLf
                                sMessage += "Garansi :" & vbCrLf
                                ' GRS is printed with the suffix " hari" and is not converted, so
                                ' NULL prints as just " hari".
                                sMessage += DS0.Tables("SN").Rows(0)("GRS").ToString & " hari" & vbCrLf
                                sMessage += "" & vbCrLf
                                sMessage += "Harga :" & vbCrLf
                                sMessage += CDbl(DS0.Tables("SN").Rows(0)("HARGA")).ToString("#,##0.00") & vbCrLf
                            End If
                        Case "S8" 'Reject Service
                            ' S8 adds only the date of the reject record.
                            sSQL = "SELECT * FROM TREJECTSERVICE A WHERE A.NO_ORDER='" & EscapeSqlLiteral(DS.Tables("SN").Rows(0)("BUKTI").ToString) & "'"
                            Dim DS0 As New DataSet
                            DS0 = GetDataSet("SN", sSQL)
                            If DS0.Tables("SN").Rows.Count > 0 Then
                                sMessage += CDate(DS0.Tables("SN").Rows(0)("TGL")).ToString("dd/MM/yyyy") & vbCrLf
                            End If
                    End Select
                End If
            End If
            ' The label text is set before ShowDialog, and the call blocks until the user closes
            ' the form.
            frmMessageService.lblInfo.Text = sMessage
            frmMessageService.ShowDialog()
        Catch ex As Exception
            ' The message names this procedure so the source of the error is shown to the user.
            MsgBox(ex.Message & vbCrLf & "Error at procedure : StatusService")
        End Try
    End Sub

End Module
