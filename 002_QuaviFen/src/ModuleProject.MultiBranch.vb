' Rebuilds the status record of one serial number in STATUS_SN, sending every query through the
' _MULTI helpers with the connection string the caller passes in. UpdateStatusAkhirSN_MULTI
' deletes the serial's STATUS_SN rows, reads its status history through GetQueryStatusSN and
' inserts at most one new row copied from the first returned row. The JFORM of that row chooses
' the MK value and any side updates. For JFORM L1, M1, M2 and N2 the sub first calls
' FixImeiDiGantiService_MULTI, which rewrites MK and MK_RETUR from the last two history rows. It
' then calls GetMKReturService_MULTI, and a True result forces MK to K.
Imports BELREVEX
Imports BELREVEX.CELLULAR
Imports QuaviFen.InfoSN
Imports QuaviFen.Database
Imports QuaviFen.MDIMenu
Imports QuaviFen.GlobalInfo
Partial Module ModuleProject


    ''' <summary>
    ''' Only the first row of the history query decides the branch. When the query returns no rows,
    ''' the DELETE has still run and no new row is inserted. Any exception is shown in a message box
    ''' and the sub then returns normally, so callers get no failure signal.
    ''' </summary>
    Sub UpdateStatusAkhirSN_MULTI(CON_STRING_MULTI As String, sSN As String)
        Try

           
            ' Backslashes are doubled before quotes are doubled, the same escaping each INSERT
            ' below applies to the SN value. A serial such as A\B'1 is therefore sent as A\\B''1.
            ExecuteSQL_MULTI(CON_STRING_MULTI, "DELETE FROM STATUS_SN WHERE SN='" & sSN.Replace("\", "\\").Replace("'", "''") & "'")

            Dim DS_SN_STATUS As New DataSet
            DS_SN_STATUS = GetDataSet_MULTI(CON_STRING_MULTI, "SN", GetQueryStatusSN(sSN, True, True, True))
            If DS_SN_STATUS.Tables("SN").Rows.Count > 0 Then
                ' Any code not named in a Case goes to Case Else, which copies the row unchanged
                ' and leaves out the KERUSAKAN column.
                Select Case DS_SN_STATUS.Tables("SN").Rows(0)("JFORM").ToString
                    Case "9" 'Cuma refund
                        Dim ds_refund As New DataSet
                        ' The refund variant of the query (last argument False) supplies only MK,
                        ' and every other column still comes from the first history row. If it
                        ' returns no rows, nothing is inserted and the serial is left with no
                        ' STATUS_SN row.
                        ds_refund = GetDataSet_MULTI(CON_STRING_MULTI, "REFUND", GetQueryStatusSN(sSN, True, True, False))
                        If ds_refund.Tables("REFUND").Rows.Count > 0 Then
                            CELLULAR.sSQL = "INSERT INTO STATUS_SN(SN,MK,INPOS,JFORM,NFORM,BUKTI,REF,TGL,RELASI,NRELASI,GD,GD2,HARGA,KET,KLP,KODE) VALUES (" & vbCrLf
                            CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("SN").ToString.Replace("\", "\\").Replace("'", "''") & "',"
                            CELLULAR.sSQL = CELLULAR.sSQL & "'" & ds_refund.Tables("REFUND").Rows(0)("MK").ToString & "',"
                            CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("INPOS").ToString & "',"
                            CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("JFORM").ToString & "',"
                            CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("NFORM").ToString & "',"
                            CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("BUKTI").ToString & "',"
                            CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("REF").ToString.Replace("'", "''") & "',"
                            ' The date is written with the fixed pattern yyyy/MM/dd, so the SQL
                            ' text does not depend on the machine's regional date order.
                            CELLULAR.sSQL = CELLULAR.sSQL & "'" & CDate(DS_SN_STATUS.Tables("SN").Rows(0)("TGL")).ToString("yyyy/MM/dd") & "',"
                            CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("RELASI").ToString.Replace("'", "''") & "',"
                            CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("NRELASI").ToString.Replace("'", "''") & "',"
                            CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("GD").ToString & "',"
                            CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("GD2").ToString & "',"
                            ' HARGA is written unquoted with InvariantCulture, so a price of
                            ' 1250.5 stays 1250.5. A culture that writes 1250,5 would otherwise
                            ' split it into two SQL values.
                            CELLULAR.sSQL = CELLULAR.sSQL & CDbl(DS_SN_STATUS.Tables("SN").Rows(0)("HARGA")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                            ' KET replaces single quotes with backticks instead of doubling them,
                            ' so a stored note loses its apostrophes: don't becomes don`t.
                            CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("KET").ToString.Replace("'", "`") & "',"
                            CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("KLP").ToString & "',"
                            CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("KODE").ToString & "')"
                            ExecuteSQL_MULTI(CON_STRING_MULTI, CELLULAR.sSQL)
                        End If
                    ' This branch inserts with the extra KERUSAKAN column. For 4A and A2 it first
                    ' blanks the replacement fields on the return line whose NO_FAKTUR equals the
                    ' row's BUKTI and whose SN matches.
                    Case "4A", "A2", "K1", "K2", "L2"
                        If DS_SN_STATUS.Tables("SN").Rows(0)("JFORM").ToString = "4A" Then
                            CELLULAR.sSQL = "UPDATE TRETURJUAL2C SET BUKTI_GANTI='',IMEI_GANTI='',HARGA_GANTI=0 WHERE NO_FAKTUR='" & DS_SN_STATUS.Tables("SN").Rows(0)("BUKTI").ToString & "' AND SN='" & DS_SN_STATUS.Tables("SN").Rows(0)("SN").ToString & "'"
                            ExecuteSQL_MULTI(CON_STRING_MULTI, CELLULAR.sSQL)
                        ElseIf DS_SN_STATUS.Tables("SN").Rows(0)("JFORM").ToString = "A2" Then
                            CELLULAR.sSQL = "UPDATE TRETURBELI2C SET BUKTI_TERIMA='',IMEI_TERIMA='',HARGA_TERIMA=0 WHERE NO_FAKTUR='" & DS_SN_STATUS.Tables("SN").Rows(0)("BUKTI").ToString & "' AND SN='" & DS_SN_STATUS.Tables("SN").Rows(0)("SN").ToString & "'"
                            ExecuteSQL_MULTI(CON_STRING_MULTI, CELLULAR.sSQL)
                        End If
                        CELLULAR.sSQL = "INSERT INTO STATUS_SN(SN,MK,INPOS,JFORM,NFORM,BUKTI,REF,TGL,RELASI,NRELASI,GD,GD2,HARGA,KET,KLP,KODE,KERUSAKAN) VALUES (" & vbCrLf
                        CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("SN").ToString.Replace("\", "\\").Replace("'", "''") & "',"
                        CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("MK").ToString & "',"
                        CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("INPOS").ToString & "',"
                        CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("JFORM").ToString & "',"
                        CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("NFORM").ToString & "',"
                        CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("BUKTI").ToString & "',"
                        CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("REF").ToString.Replace("'", "''") & "',"
                        CELLULAR.sSQL = CELLULAR.sSQL & "'" & CDate(DS_SN_STATUS.Tables("SN").Rows(0)("TGL")).ToString("yyyy/MM/dd") & "',"
                        CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("RELASI").ToString.Replace("'", "''") & "',"
                        CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("NRELASI").ToString.Replace("'", "''") & "',"
                        CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("GD").ToString & "',"
                        CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("GD2").ToString & "',"
                        CELLULAR.sSQL = CELLULAR.sSQL & CDbl(DS_SN_STATUS.Tables("SN").Rows(0)("HARGA")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                        CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("KET").ToString.Replace("'", "`") & "',"
                        CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("KLP").ToString & "',"
                        CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("KODE").ToString & "',"
                        CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("KERUSAKAN").ToString.Replace("'", "''") & "')"
                        ExecuteSQL_MULTI(CON_STRING_MULTI, CELLULAR.sSQL)
                    Case "L1", "M1", "M2", "N2"
                        ' This call runs before the MK lookup below, so MK_RETUR in TGANTIRETUR2B,
                        ' TGANTIUANGB or TPOTONGNOTA2B has already been rewritten when it is read.
                        FixImeiDiGantiService_MULTI(CON_STRING_MULTI, DS_SN_STATUS.Tables("SN").Rows(0)("SN").ToString, DS_SN_STATUS.Tables("SN").Rows(0)("BUKTI").ToString)

                        ' For M1 no table is read, so MK stays empty unless
                        ' GetMKReturService_MULTI returns True.
                        Dim vMKGanti As String = ""
                        If DS_SN_STATUS.Tables("SN").Rows(0)("JFORM").ToString = "L1" Then
                            vMKGanti = GetFieldValue_MULTI(CON_STRING_MULTI, "TGANTIRETUR2B", "NO_FAKTUR='" & DS_SN_STATUS.Tables("SN").Rows(0)("BUKTI").ToString & "' AND SN_RETUR='" & DS_SN_STATUS.Tables("SN").Rows(0)("SN").ToString.Replace("\", "\\").Replace("'", "''") & "'", "MK_RETUR", "").ToString
                        ElseIf DS_SN_STATUS.Tables("SN").Rows(0)("JFORM").ToString = "M2" Then
                            vMKGanti = GetFieldValue_MULTI(CON_STRING_MULTI, "TGANTIUANGB", "NO_FAKTUR='" & DS_SN_STATUS.Tables("SN").Rows(0)("BUKTI").ToString & "' AND SN='" & DS_SN_STATUS.Tables("SN").Rows(0)("SN").ToString.Replace("\", "\\").Replace("'", "''") & "'", "MK_RETUR", "").ToString
                        ElseIf DS_SN_STATUS.Tables("SN").Rows(0)("JFORM").ToString = "N2" Then
                            vMKGanti = GetFieldValue_MULTI(CON_STRING_MULTI, "TPOTONGNOTA2B", "NO_FAKTUR='" & DS_SN_STATUS.Tables("SN").Rows(0)("BUKTI").ToString & "' AND SN='" & DS_SN_STATUS.Tables("SN").Rows(0)("SN").ToString.Replace("\", "\\").Replace("'", "''") & "'", "MK_RETUR", "").ToString
                        End If
                        ' The inner Select names the same four codes as the outer Case, so this
                        ' check runs for every serial in this branch. A True result replaces
                        ' whatever MK_RETUR was read with K.
                        Select Case DS_SN_STATUS.Tables("SN").Rows(0)("JFORM").ToString
                            Case "M1", "M2", "N2", "L1"
                                If GetMKReturService_MULTI(CON_STRING_MULTI, DS_SN_STATUS.Tables("SN").Rows(0)("SN").ToString) = True Then
                                    vMKGanti = "K"
                                End If
                        End Select

                        ' The INSERT is assembled in CELLULAR.sSQL only after both helper calls
                        ' have returned, and both helpers assign sSQL themselves.
                        CELLULAR.sSQL = "INSERT INTO STATUS_SN(SN,MK,INPOS,JFORM,NFORM,BUKTI,REF,TGL,RELASI,NRELASI,GD,GD2,HARGA,KET,KLP,KODE,KERUSAKAN) VALUES (" & vbCrLf
                        CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("SN").ToString.Replace("\", "\\").Replace("'", "''") & "',"
                        ' Unlike the other branches, MK comes from vMKGanti and not from the
                        ' history row.
                        CELLULAR.sSQL = CELLULAR.sSQL & "'" & vMKGanti & "',"
                        CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("INPOS").ToString & "',"
                        CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("JFORM").ToString & "',"
                        CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("NFORM").ToString & "',"
                        CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("BUKTI").ToString & "',"
                        CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("REF").ToString.Replace("'", "''") & "',"
                        CELLULAR.sSQL = CELLULAR.sSQL & "'" & CDate(DS_SN_STATUS.Tables("SN").Rows(0)("TGL")).ToString("yyyy/MM/dd") & "',"
                        CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("RELASI").ToString.Replace("'", "''") & "',"
                        CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("NRELASI").ToString.Replace("'", "''") & "',"
                        CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("GD").ToString & "',"
                        CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("GD2").ToString & "',"
                        CELLULAR.sSQL = CELLULAR.sSQL & CDbl(DS_SN_STATUS.Tables("SN").Rows(0)("HARGA")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                        CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("KET").ToString.Replace("'", "`") & "',"
                        CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("KLP").ToString & "',"
                        CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("KODE").ToString & "',"
                        CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("KERUSAKAN").ToString.Replace("'", "''") & "')"
                        ExecuteSQL_MULTI(CON_STRING_MULTI, CELLULAR.sSQL)
                    Case Else
                        ' This uses the same column list as the JFORM 9 branch, but MK is taken
                        ' from the history row itself.
                        CELLULAR.sSQL = "INSERT INTO STATUS_SN(SN,MK,INPOS,JFORM,NFORM,BUKTI,REF,TGL,RELASI,NRELASI,GD,GD2,HARGA,KET,KLP,KODE) VALUES (" & vbCrLf
                        CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("SN").ToString.Replace("\", "\\").Replace("'", "''") & "',"
                        CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("MK").ToString & "',"
                        CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("INPOS").ToString & "',"
                        CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("JFORM").ToString & "',"
                        CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("NFORM").ToString & "',"
                        CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("BUKTI").ToString & "',"
                        CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("REF").ToString.Replace("'", "''") & "',"
                        CELLULAR.sSQL = CELLULAR.sSQL & "'" & CDate(DS_SN_STATUS.Tables("SN").Rows(0)("TGL")).ToString("yyyy/MM/dd") & "',"
                        CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("RELASI").ToString.Replace("'", "''") & "',"
                        CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("NRELASI").ToString.Replace("'", "''") & "',"
                        CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("GD").ToString & "',"
                        CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("GD2").ToString & "',"
                        CELLULAR.sSQL = CELLULAR.sSQL & CDbl(DS_SN_STATUS.Tables("SN").Rows(0)("HARGA")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                        CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("KET").ToString.Replace("'", "`") & "',"
                        CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("KLP").ToString & "',"
                        CELLULAR.sSQL = CELLULAR.sSQL & "'" & DS_SN_STATUS.Tables("SN").Rows(0)("KODE").ToString & "')"
                        ExecuteSQL_MULTI(CON_STRING_MULTI, CELLULAR.sSQL)
                End Select
            End If
        Catch ex As Exception
            ' The message names UpdateStatusAkhirSN without the _MULTI suffix.
            MsgBox("Error at Procedure : UpdateStatusAkhirSN" & vbCrLf & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The JFORM of the last history row (L1, M2 or N2), together with the JFORM of the row before
    ''' it, picks the change. Any other last code, including M1, leaves all tables untouched. Each
    ''' change sets MK on every STATUS_SN row of the serial, and sets MK_RETUR on the line matched
    ''' by NO_FAKTUR = BUKTI and the serial.
    ''' </summary>
    Sub FixImeiDiGantiService_MULTI(CON_STRING_MULTI As String, SN As String, BUKTI As String)
        Try
            Dim vSN As String = SN
            Dim PJ As String = ""

            ' The first argument here is False, unlike the True used by UpdateStatusAkhirSN_MULTI.
            ' Rows are read by position, so the order this query returns decides which rows are
            ' compared.
            sSQL = GetQueryStatusSN(vSN, False, True, True)

            Dim dsSTTS_SN As New DataSet
            dsSTTS_SN = GetDataSet_MULTI(CON_STRING_MULTI, "SN", sSQL)
            ' With 3 rows, vPS is 2 and row 2 is compared with row 1. With exactly one row,
            ' Rows(vPS - 1) becomes Rows(-1) and throws, and the empty Catch ends the call with
            ' nothing changed.
            If dsSTTS_SN.Tables("SN").Rows.Count > 0 Then
                'Cek dengan sebelumnya 
                Dim vPS As Integer = dsSTTS_SN.Tables("SN").Rows.Count - 1
                Select Case dsSTTS_SN.Tables("SN").Rows(vPS)("JFORM").ToString
                    Case "L1"
                        ' After L1, a previous code of 4A writes M, while E, L, C, A, L2 or K1
                        ' write K. Any other previous code changes nothing.
                        Select Case dsSTTS_SN.Tables("SN").Rows(vPS - 1)("JFORM").ToString
                            Case "E", "L", "C", "A", "L2"
                                ExecuteSQL_MULTI(CON_STRING_MULTI, "UPDATE STATUS_SN SET MK='K' WHERE SN='" & vSN & "'")
                                ExecuteSQL_MULTI(CON_STRING_MULTI, "UPDATE TGANTIRETUR2B SET MK_RETUR='K' WHERE NO_FAKTUR='" & BUKTI & "' AND SN_RETUR='" & SN & "'")
                            Case "4A"
                                ExecuteSQL_MULTI(CON_STRING_MULTI, "UPDATE STATUS_SN SET MK='M' WHERE SN='" & vSN & "'")
                                ExecuteSQL_MULTI(CON_STRING_MULTI, "UPDATE TGANTIRETUR2B SET MK_RETUR='M' WHERE NO_FAKTUR='" & BUKTI & "' AND SN_RETUR='" & SN & "'")
                            Case "K1"
                                ExecuteSQL_MULTI(CON_STRING_MULTI, "UPDATE STATUS_SN SET MK='K' WHERE SN='" & vSN & "'")
                                ExecuteSQL_MULTI(CON_STRING_MULTI, "UPDATE TGANTIRETUR2B SET MK_RETUR='K' WHERE NO_FAKTUR='" & BUKTI & "' AND SN_RETUR='" & SN & "'")
                        End Select
                    ' After M2, only a previous K1 leads to a change, writing K to STATUS_SN and
                    ' TGANTIUANGB.
                    Case "M2"
                        Select Case dsSTTS_SN.Tables("SN").Rows(vPS - 1)("JFORM").ToString
                            Case "K1"
                                ExecuteSQL_MULTI(CON_STRING_MULTI, "UPDATE STATUS_SN SET MK='K' WHERE SN='" & vSN & "'")
                                ExecuteSQL_MULTI(CON_STRING_MULTI, "UPDATE TGANTIUANGB SET MK_RETUR='K' WHERE NO_FAKTUR='" & BUKTI & "' AND SN='" & SN & "'")
                        End Select
                    ' After N2, a previous K1 or C writes K to STATUS_SN and TPOTONGNOTA2B.
                    Case "N2"
                        Select Case dsSTTS_SN.Tables("SN").Rows(vPS - 1)("JFORM").ToString
                            Case "K1", "C"
                                ExecuteSQL_MULTI(CON_STRING_MULTI, "UPDATE STATUS_SN SET MK='K' WHERE SN='" & vSN & "'")
                                ExecuteSQL_MULTI(CON_STRING_MULTI, "UPDATE TPOTONGNOTA2B SET MK_RETUR='K' WHERE NO_FAKTUR='" & BUKTI & "' AND SN='" & SN & "'")
                        End Select
                End Select

            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when the second-to-last history row has JFORM C, A, A2 or N1. It writes
    ''' nothing. No rows, or any exception, gives False.
    ''' </summary>
    Function GetMKReturService_MULTI(CON_STRING_MULTI As String, SN As String) As Boolean
        Try
            Dim vSN As String = SN
            Dim PJ As String = ""

            sSQL = GetQueryStatusSN(vSN, False, True, True)

            Dim dsSTTS_SN As New DataSet
            dsSTTS_SN = GetDataSet_MULTI(CON_STRING_MULTI, "SN", sSQL)
            If dsSTTS_SN.Tables("SN").Rows.Count > 0 Then
                ' Count - 2 picks the row before the last, so with 4 rows vPS is 2. With a single
                ' row vPS is -1, Rows(-1) throws, and the Catch returns False.
                Dim vPS As Integer = dsSTTS_SN.Tables("SN").Rows.Count - 2
                Select Case dsSTTS_SN.Tables("SN").Rows(vPS)("JFORM").ToString
                    Case "C", "A", "A2", "N1"
                        Return True
                    Case Else
                        Return False
                End Select
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function


End Module
