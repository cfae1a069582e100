' Rebuilds the STATUS_SN row that records the latest known state of one serial number.
' UpdateStatusAkhirSN deletes the serial's existing rows, reads its most recent movement through
' GetQueryStatusSN, and inserts a fresh row. The MK value and the extra columns of that row depend
' on the movement's JFORM code. Some codes first reset fields on a return table, or look up MK in
' another table, before the insert. Every statement is literal SQL text run through ExecuteSQL, so
' each value is quoted, escaped or formatted inline.
Imports BELREVEX.GlobalProcedures
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraSplashScreen
Imports BELREVEX
Imports BELREVEX.MyExtension
Partial Module ModuleProject
    ''' <summary>
    ''' Any exception is shown in a message box and not rethrown, so callers carry on. Because the
    ''' DELETE runs first, a failure during the lookup or the insert leaves the serial with no
    ''' STATUS_SN row. Only the first row of each status query is used.
    ''' </summary>
    Public Sub UpdateStatusAkhirSN(ByVal sSN As String)
        Try
            '----hapus terlebih dahulu dan insert ulang untuk menyimpan status terakhir
            ExecuteSQL("DELETE FROM STATUS_SN WHERE SN='" & sSN.Replace("\", "\\").Replace("'", "''") & "'")
            Dim dSt As New DataSet
            ' All three flags are passed as True. The first returned row is taken as the serial's
            ' latest movement, and an empty result leaves the serial without a STATUS_SN row.
            dSt = GetDataSet("SN", GetQueryStatusSN(sSN, True, True, True))
            If dSt.Tables("SN").Rows.Count > 0 Then
                ' JFORM selects how the row is built. The branches differ only in where MK comes
                ' from, whether KERUSAKAN is stored, and the side updates made to other tables.
                Select Case dSt.Tables("SN").Rows(0).Item("JFORM").ToString
                    Case "9" '----Return Faktur Beli 
                        Dim dRt As New DataSet
                        ' A second status query, with the last flag False, supplies only the MK
                        ' for this case, and every other column still comes from dSt. If that
                        ' query returns no row, nothing is inserted and the serial stays absent
                        ' from STATUS_SN.
                        dRt = GetDataSet("REFUND", GetQueryStatusSN(sSN, True, True, False))
                        If dRt.Tables("REFUND").Rows.Count > 0 Then
                            sSQL = "INSERT INTO STATUS_SN(SN,MK,INPOS,JFORM,NFORM,BUKTI,REF,TGL,RELASI,NRELASI,GD,GD2,HARGA,KET,KLP,KODE) VALUES (" & vbCrLf
                            sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("SN").ToString.Replace("\", "\\").Replace("'", "''") & "',"
                            sSQL = sSQL & "'" & dRt.Tables("REFUND").Rows(0).Item("MK").ToString & "',"
                            sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("INPOS").ToString & "',"
                            sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("JFORM").ToString & "',"
                            sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("NFORM").ToString & "',"
                            sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("BUKTI").ToString & "',"
                            sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("REF").ToString.Replace("'", "''") & "',"
                            ' TGL is written as yyyy/MM/dd, which drops any time part of the
                            ' stored value.
                            sSQL = sSQL & "'" & CDate(dSt.Tables("SN").Rows(0).Item("TGL")).ToString("yyyy/MM/dd") & "',"
                            sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("RELASI").ToString.Replace("'", "''") & "',"
                            sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("NRELASI").ToString.Replace("'", "''") & "',"
                            sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("GD").ToString & "',"
                            sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("GD2").ToString & "',"
                            ' HARGA uses the invariant culture, so a price of 1500.5 is written as
                            ' 1500.5 rather than a locale form such as 1500,5, which would read as
                            ' two SQL values. A null HARGA makes CDbl throw, and the insert is
                            ' then skipped by the catch.
                            sSQL = sSQL & CDbl(dSt.Tables("SN").Rows(0).Item("HARGA")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                            ' In KET, single quotes are replaced with backticks rather than
                            ' doubled, so the stored note differs from the source text whenever
                            ' the source contains quotes.
                            sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("KET").ToString.Replace("'", "`") & "',"
                            sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("KLP").ToString & "',"
                            sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("KODE").ToString & "')"
                            ExecuteSQL(sSQL)
                        End If
                    ' These codes keep MK from the status query and also store KERUSAKAN. Only 4A
                    ' and A2 update another table first, each keyed by the document in BUKTI and
                    ' the serial, and the remaining three codes go straight to the insert.
                    Case "4A", "A2", "K1", "K2", "L2"
                        If dSt.Tables("SN").Rows(0).Item("JFORM").ToString = "4A" Then
                            '---status penerimaa SN
                            sSQL = "UPDATE TRETURJUAL2C SET BUKTI_GANTI='',IMEI_GANTI='',HARGA_GANTI=0 WHERE NO_FAKTUR='" & dSt.Tables("SN").Rows(0).Item("BUKTI").ToString & "' AND SN='" & dSt.Tables("SN").Rows(0).Item("SN").ToString & "'"
                            ExecuteSQL(sSQL)
                        ElseIf dSt.Tables("SN").Rows(0).Item("JFORM").ToString = "A2" Then
                            '---status pengiriman SN
                            sSQL = "UPDATE TRETURBELI2C SET BUKTI_TERIMA='',IMEI_TERIMA='',HARGA_TERIMA=0 WHERE NO_FAKTUR='" & dSt.Tables("SN").Rows(0).Item("BUKTI").ToString & "' AND SN='" & dSt.Tables("SN").Rows(0).Item("SN").ToString & "'"
                            ExecuteSQL(sSQL)
                        End If
                        ' Unlike the Case Else insert, this one also writes KERUSAKAN, with its
                        ' quotes doubled.
                        sSQL = "INSERT INTO STATUS_SN(SN,MK,INPOS,JFORM,NFORM,BUKTI,REF,TGL,RELASI,NRELASI,GD,GD2,HARGA,KET,KLP,KODE,KERUSAKAN) VALUES (" & vbCrLf
                        sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("SN").ToString.Replace("\", "\\").Replace("'", "''") & "',"
                        sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("MK").ToString & "',"
                        sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("INPOS").ToString & "',"
                        sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("JFORM").ToString & "',"
                        sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("NFORM").ToString & "',"
                        sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("BUKTI").ToString & "',"
                        sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("REF").ToString.Replace("'", "''") & "',"
                        sSQL = sSQL & "'" & CDate(dSt.Tables("SN").Rows(0).Item("TGL")).ToString("yyyy/MM/dd") & "',"
                        sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("RELASI").ToString.Replace("'", "''") & "',"
                        sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("NRELASI").ToString.Replace("'", "''") & "',"
                        sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("GD").ToString & "',"
                        sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("GD2").ToString & "',"
                        sSQL = sSQL & CDbl(dSt.Tables("SN").Rows(0).Item("HARGA")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                        sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("KET").ToString.Replace("'", "`") & "',"
                        sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("KLP").ToString & "',"
                        sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("KODE").ToString & "',"
                        sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("KERUSAKAN").ToString.Replace("'", "''") & "')"
                        ExecuteSQL(sSQL)

                    Case "M1", "M2", "N2", "L1"
                        '----fixing ambil imei pengganti di tabel rusak
                        FixImeiDiGantiService(dSt.Tables("SN").Rows(0).Item("SN").ToString, dSt.Tables("SN").Rows(0).Item("BUKTI").ToString)
                        ' sMK starts empty. It stays empty for M1, which has no lookup table in
                        ' this branch, unless the service check below sets it.
                        Dim sMK As String = ""
                        If dSt.Tables("SN").Rows(0).Item("JFORM").ToString = "L1" Then
                            ' For L1, M2 and N2, MK_RETUR is read from the row that matches this
                            ' document and serial in the table belonging to that code. The serial
                            ' is escaped the same way as in the DELETE.
                            sMK = GetFieldValue("TGANTIRETUR2B", "NO_FAKTUR='" & dSt.Tables("SN").Rows(0).Item("BUKTI").ToString & "' AND SN_RETUR='" & dSt.Tables("SN").Rows(0).Item("SN").ToString.Replace("\", "\\").Replace("'", "''") & "'", "MK_RETUR", "").ToString

                        ElseIf dSt.Tables("SN").Rows(0).Item("JFORM").ToString = "M2" Then
                            sMK = GetFieldValue("TGANTIUANGB", "NO_FAKTUR='" & dSt.Tables("SN").Rows(0).Item("BUKTI").ToString & "' AND SN='" & dSt.Tables("SN").Rows(0).Item("SN").ToString.Replace("\", "\\").Replace("'", "''") & "'", "MK_RETUR", "").ToString

                        ElseIf dSt.Tables("SN").Rows(0).Item("JFORM").ToString = "N2" Then
                            sMK = GetFieldValue("TPOTONGNOTA2B", "NO_FAKTUR='" & dSt.Tables("SN").Rows(0).Item("BUKTI").ToString & "' AND SN='" & dSt.Tables("SN").Rows(0).Item("SN").ToString.Replace("\", "\\").Replace("'", "''") & "'", "MK_RETUR", "").ToString

                        End If
                        ' This inner Select always matches, because the outer Case admits the same
                        ' four codes. A True from GetMKReturService replaces any looked-up MK with
                        ' K.
                        Select Case dSt.Tables("SN").Rows(0).Item("JFORM").ToString
                            Case "M1", "M2", "N2", "L1"
                                If GetMKReturService(dSt.Tables("SN").Rows(0).Item("SN").ToString) Then
                                    sMK = "K"
                                End If
                        End Select
                        sSQL = "INSERT INTO STATUS_SN(SN,MK,INPOS,JFORM,NFORM,BUKTI,REF,TGL,RELASI,NRELASI,GD,GD2,HARGA,KET,KLP,KODE,KERUSAKAN) VALUES (" & vbCrLf
                        sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("SN").ToString.Replace("\", "\\").Replace("'", "''") & "',"
                        ' MK here is the computed sMK, not the MK column returned by the status
                        ' query.
                        sSQL = sSQL & "'" & sMK & "',"
                        sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("INPOS").ToString & "',"
                        sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("JFORM").ToString & "',"
                        sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("NFORM").ToString & "',"
                        sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("BUKTI").ToString & "',"
                        sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("REF").ToString.Replace("'", "''") & "',"
                        sSQL = sSQL & "'" & CDate(dSt.Tables("SN").Rows(0).Item("TGL")).ToString("yyyy/MM/dd") & "',"
                        sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("RELASI").ToString.Replace("'", "''") & "',"
                        sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("NRELASI").ToString.Replace("'", "''") & "',"
                        sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("GD").ToString & "',"
                        sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("GD2").ToString & "',"
                        sSQL = sSQL & CDbl(dSt.Tables("SN").Rows(0).Item("HARGA")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                        sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("KET").ToString.Replace("'", "`") & "',"
                        sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("KLP").ToString & "',"
                        sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("KODE").ToString & "',"
                        sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("KERUSAKAN").ToString.Replace("'", "''") & "')"
                        ExecuteSQL(sSQL)

                    Case Else
                        ' All other codes copy the status query row as it is, without KERUSAKAN.
                        sSQL = "INSERT INTO STATUS_SN(SN,MK,INPOS,JFORM,NFORM,BUKTI,REF,TGL,RELASI,NRELASI,GD,GD2,HARGA,KET,KLP,KODE) VALUES (" & vbCrLf
                        sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("SN").ToString.Replace("\", "\\").Replace("'", "''") & "',"
                        sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("MK").ToString & "',"
                        sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("INPOS").ToString & "',"
                        sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("JFORM").ToString & "',"
                        sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("NFORM").ToString & "',"
                        sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("BUKTI").ToString & "',"
                        sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("REF").ToString.Replace("'", "''") & "',"
                        sSQL = sSQL & "'" & CDate(dSt.Tables("SN").Rows(0).Item("TGL")).ToString("yyyy/MM/dd") & "',"
                        sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("RELASI").ToString.Replace("'", "''") & "',"
                        sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("NRELASI").ToString.Replace("'", "''") & "',"
                        sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("GD").ToString & "',"
                        sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("GD2").ToString & "',"
                        sSQL = sSQL & CDbl(dSt.Tables("SN").Rows(0).Item("HARGA")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                        sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("KET").ToString.Replace("'", "`") & "',"
                        sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("KLP").ToString & "',"
                        sSQL = sSQL & "'" & dSt.Tables("SN").Rows(0).Item("KODE").ToString & "')"
                        ExecuteSQL(sSQL)
                End Select
            End If

        Catch ex As Exception
            MsgBox("Error at Procedure : UpdateStatusAkhirSN" & vbCrLf & ex.Message)
        End Try
    End Sub

End Module
