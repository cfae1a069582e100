' Helpers that query MySQL through parameterised commands to describe service documents, look up
' names and flags by code, write serial-number history rows and work out purchase prices and cost
' values. Most functions put their SQL in the module-level sSQL, which each call overwrites. They
' run it through GetDataSetParam, GetFieldValueParam or bValidFieldValueParam. Those three go
' through OnCON, so a command uses the open transaction connection if there is one, or a
' connection opened and closed for that single command. Failures mostly come back as "", 0 or
' False instead of an exception, sometimes after a message box.
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid

Partial Module ModuleProject

    ''' <summary>
    ''' Builds a one-line text summary of a service document, choosing the query by form code sJFORM
    ''' and reading only the first returned row. An unknown code, or a document with no rows, yields
    ''' "". Code columns are turned into names through GetFieldValueParam, so a code with no master
    ''' row adds an empty name rather than failing.
    ''' </summary>
    Function PerincianService(ByVal sJFORM As String, ByVal sBukti As String, Optional ByVal sSN As String = "") As String
        Try
            Dim sResult As String = ""
            Select Case sJFORM
                Case "S1"
                    ' The SN filter is added only when sSN is given, but @SN is bound in every
                    ' case; an unused parameter is harmless.
                    sSQL = "SELECT * FROM TSERVICEA A INNER JOIN TSERVICEB B ON A.NO_ORDER=B.NO_ORDER WHERE A.NO_ORDER=@BUKTI " & IIf(sSN <> "", "AND B.SN=@SN", "")
                    Dim oDT = New DataSet
                    oDT = GetDataSetParam("SN", sSQL, New MySqlParameter("@BUKTI", sBukti), New MySqlParameter("@SN", sSN))
                    If oDT.Tables("SN").Rows.Count > 0 Then
                        ' With several matching detail rows, only the first row's values appear,
                        ' so the output can depend on row order when no SN is given.
                        sResult &= "Dari : " & oDT.Tables("SN").Rows(0).Item("NPELANGGAN").ToString & " "
                        sResult &= oDT.Tables("SN").Rows(0).Item("FAKTUR_JUAL").ToString & " "
                        ' CDate on a NULL TGL_JUAL throws, which ends in the Catch below, so the
                        ' whole summary becomes "".
                        sResult &= CDate(oDT.Tables("SN").Rows(0).Item("TGL_JUAL")).ToString("dd/MM/yyyy") & ", "
                        sResult &= "Kerusakan : "
                        sResult &= oDT.Tables("SN").Rows(0).Item("KERUSAKAN1").ToString & ", "
                        sResult &= "Penyebab : "
                        ' Semicolon lists are shown as comma lists, e.g. "Charger;Box" becomes
                        ' "Charger, Box".
                        sResult &= oDT.Tables("SN").Rows(0).Item("SEBAB_KET").ToString.Replace(";", ", ") & ", "
                        sResult &= "Kelengkapan : "
                        sResult &= oDT.Tables("SN").Rows(0).Item("KELENGKAPAN_KET").ToString.Replace(";", ", ")
                    End If
                Case "S2A", "S2B", "S2C"
                    sSQL = "SELECT * FROM TKERJASERVICEA A WHERE A.NO_KERJA=@BUKTI"
                    Dim oDT = New DataSet
                    oDT = GetDataSetParam("SN", sSQL, New MySqlParameter("@BUKTI", sBukti))
                    If oDT.Tables("SN").Rows.Count > 0 Then
                        sResult &= "Status : " & oDT.Tables("SN").Rows(0).Item("STATUS_KET").ToString & ", "
                        sResult &= "Kerusakan : "
                        sResult &= oDT.Tables("SN").Rows(0).Item("KERUSAKAN1").ToString & ", "
                        sResult &= "Teknisi : "
                        ' GetFieldValueParam returns "" for a missing or NULL name, so the label
                        ' still appears with nothing after it.
                        sResult &= GetFieldValueParam("MKARYAWAN", "KODE", oDT.Tables("SN").Rows(0).Item("TEKNISI").ToString, "NAMA").ToString & ", "
                        sResult &= "Reimbusment : "
                        sResult &= GetFieldValueParam("MSUPPLIER", "KODE", oDT.Tables("SN").Rows(0).Item("REIMBUSMENT").ToString, "NAMA").ToString & " "
                    End If
                Case "S3"
                    sSQL = "SELECT * FROM TKIRIMSERVICEA A INNER JOIN TKIRIMSERVICEB B ON A.NO_NOTA=B.NO_NOTA WHERE A.NO_NOTA=@BUKTI"
                    Dim oDT = New DataSet
                    oDT = GetDataSetParam("SN", sSQL, New MySqlParameter("@BUKTI", sBukti))
                    If oDT.Tables("SN").Rows.Count > 0 Then
                        sResult &= "Kepada : "
                        sResult &= GetFieldValueParam("MSUPPLIER", "KODE", oDT.Tables("SN").Rows(0).Item("SUPP").ToString, "NAMA").ToString & ", "
                        sResult &= "Diserahkan oleh : "
                        sResult &= GetFieldValueParam("MKARYAWAN", "KODE", oDT.Tables("SN").Rows(0).Item("USER_SERAH").ToString, "NAMA").ToString & ", "
                        sResult &= "Tgl. Jtp : "
                        sResult &= CDate(oDT.Tables("SN").Rows(0).Item("JTGL")).ToString("dd/MM/yyyy") & ", "
                        sResult &= "Kelengkapan : "
                        sResult &= oDT.Tables("SN").Rows(0).Item("KELENGKAPAN_KET").ToString.Replace(";", ", ")
                    End If
                Case "S4"
                    sSQL = "SELECT * FROM TPOTONGNOTASERVICE A WHERE A.NO_FAKTUR=@BUKTI"
                    Dim oDT = New DataSet
                    oDT = GetDataSetParam("SN", sSQL, New MySqlParameter("@BUKTI", sBukti))
                    If oDT.Tables("SN").Rows.Count > 0 Then
                        sResult &= "#Pelanggan : "
                        sResult &= GetFieldValueParam("MPELANGGAN", "KODE", oDT.Tables("SN").Rows(0).Item("PELANGGAN").ToString, "NAMA").ToString & ", "
                        ' "#,##0.00" uses the current culture's separators; 1500000 shows as
                        ' 1,500,000.00 under an English culture.
                        sResult &= CDbl(oDT.Tables("SN").Rows(0).Item("NILAI_SR")).ToString("#,##0.00") & ", "
                        sResult &= oDT.Tables("SN").Rows(0).Item("KET1").ToString & ", "
                    End If
                Case "S4B"
                    sSQL = "SELECT * FROM TPOTONGNOTASERVICE2 A WHERE A.NO_FAKTUR=@BUKTI"
                    Dim oDT = New DataSet
                    oDT = GetDataSetParam("SN", sSQL, New MySqlParameter("@BUKTI", sBukti))
                    If oDT.Tables("SN").Rows.Count > 0 Then
                        sResult &= "#Supplier : "
                        sResult &= GetFieldValueParam("MSUPPLIER", "KODE", oDT.Tables("SN").Rows(0).Item("SUPP").ToString, "NAMA").ToString & ", "
                        sResult &= CDbl(oDT.Tables("SN").Rows(0).Item("NILAI_PR")).ToString("#,##0.00") & ", "
                        sResult &= oDT.Tables("SN").Rows(0).Item("KET1").ToString
                    End If
                Case "S5"
                    sSQL = "SELECT * FROM TSWAPSTOCKSERVICE A WHERE A.NO_FAKTUR=@BUKTI"
                    Dim oDT = New DataSet
                    oDT = GetDataSetParam("SN", sSQL, New MySqlParameter("@BUKTI", sBukti))
                    If oDT.Tables("SN").Rows.Count > 0 Then
                        sResult &= "#Terima Dari : "
                        sResult &= GetFieldValueParam("MPELANGGAN", "KODE", oDT.Tables("SN").Rows(0).Item("TERIMA").ToString, "NAMA").ToString & ", "
                        sResult &= oDT.Tables("SN").Rows(0).Item("FAKTUR_JUAL").ToString & ", "
                        ' Swap summary is in three groups marked with "#": what was received, what
                        ' it was exchanged for, and the resulting HPP difference.
                        sResult &= CDbl(oDT.Tables("SN").Rows(0).Item("HPP_PLUS")).ToString("#,##0.00") & ", "

                        sResult &= "#Tukar Dengan : "
                        sResult &= "SN : " & oDT.Tables("SN").Rows(0).Item("SN2").ToString & ", "
                        sResult &= oDT.Tables("SN").Rows(0).Item("NAMA2").ToString & ", "
                        sResult &= "GD : " & oDT.Tables("SN").Rows(0).Item("GD2").ToString & ", "
                        sResult &= oDT.Tables("SN").Rows(0).Item("FAKTUR_TUKAR").ToString & ", "
                        sResult &= CDbl(oDT.Tables("SN").Rows(0).Item("HPP_MIN")).ToString("#,##0.00") & ", "

                        sResult &= "# (+/-) HPP : "
                        sResult &= CDbl(oDT.Tables("SN").Rows(0).Item("HPP")).ToString("#,##0.00") & ", "

                        sResult &= oDT.Tables("SN").Rows(0).Item("KET1").ToString
                    End If
                Case "S6"
                    sSQL = "SELECT * FROM TKEMBALISERVICEA A INNER JOIN TKEMBALISERVICEB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE A.NO_FAKTUR=@BUKTI"
                    Dim oDT = New DataSet
                    oDT = GetDataSetParam("SN", sSQL, New MySqlParameter("@BUKTI", sBukti))
                    If oDT.Tables("SN").Rows.Count > 0 Then
                        sResult &= "Diterima dari : "
                        sResult &= GetFieldValueParam("MSUPPLIER", "KODE", oDT.Tables("SN").Rows(0).Item("SUPP").ToString, "NAMA").ToString & ", "
                        sResult &= "Oleh : "
                        sResult &= GetFieldValueParam("MKARYAWAN", "KODE", oDT.Tables("SN").Rows(0).Item("TEKNISI").ToString, "NAMA").ToString & ", "
                        sResult &= "Pengganti (Swap) : "
                        sResult &= oDT.Tables("SN").Rows(0).Item("SN2").ToString & ", "
                        sResult &= "Biaya : "
                        sResult &= CDbl(oDT.Tables("SN").Rows(0).Item("BIAYA")).ToString("#,##0.00")
                    End If
                Case "S7"
                    sSQL = "SELECT * FROM TPENGEMBALIANSERVICEA A INNER JOIN TPENGEMBALIANSERVICEB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE A.NO_FAKTUR=@BUKTI"
                    Dim oDT = New DataSet
                    oDT = GetDataSetParam("SN", sSQL, New MySqlParameter("@BUKTI", sBukti))
                    If oDT.Tables("SN").Rows.Count > 0 Then
                        sResult &= "Ke Pelanggan : "
                        sResult &= GetFieldValueParam("MPELANGGAN", "KODE", oDT.Tables("SN").Rows(0).Item("PELANGGAN").ToString, "NAMA").ToString & ", "
                        sResult &= "User : "
                        sResult &= GetFieldValueParam("MKARYAWAN", "KODE", oDT.Tables("SN").Rows(0).Item("USER_SERAH").ToString, "NAMA").ToString & ", "
                        sResult &= "Garansi : "
                        sResult &= oDT.Tables("SN").Rows(0).Item("GRS").ToString & " hari, "
                        sResult &= "Harga : "
                        sResult &= CDbl(oDT.Tables("SN").Rows(0).Item("HARGA")).ToString("#,##0.00")
                    End If
                Case "S8"
                    sSQL = "SELECT * FROM TREJECTSERVICE A WHERE A.NO_ORDER=@BUKTI"
                    Dim oDT = New DataSet
                    oDT = GetDataSetParam("SN", sSQL, New MySqlParameter("@BUKTI", sBukti))
                    If oDT.Tables("SN").Rows.Count > 0 Then

                    End If
            End Select
            ' Each Case builds sResult only from its own query, so the result never mixes parts
            ' from two form codes.
            Return sResult
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "Error at procedure : StatusService")
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Returns the item name from the most recent TSERVICEB row for the serial number, ranked by
    ''' INPOS descending. Returns "" when there is no row or after showing an error.
    ''' </summary>
    Function GetNamaBarangService(ByVal sSN As String) As String
        Try
            sSQL = "SELECT NAMA FROM TSERVICEB WHERE SN=@SN ORDER BY INPOS DESC LIMIT 1 "
            Dim otable As New DataSet
            otable = GetDataSetParam("SN", sSQL, New MySqlParameter("@SN", sSN))
            If otable.Tables("SN").Rows.Count > 0 Then
                Return otable.Tables("SN").Rows(0).Item("NAMA").ToString
            Else
                Return ""
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Rejects an account whose TIPE is "0", with a warning. An unknown account returns "" from the
    ''' lookup, which is not "0", so it passes. Only an exception gives False without a message.
    ''' </summary>
    Function CekAccountJurnal(ByVal sAccount As String) As Boolean
        Try
            If GetFieldValueParam("MPERKIRAAN", "KODE", sAccount, "TIPE").ToString = "0" Then
                MsgBox("Invalid Account Jurnal", vbExclamation)
                Return False
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Appends a history row for a serial number. URUT is 1 for a serial number not yet in
    ''' THISTORIS_SN. Otherwise it is the current MAX(URUT), plus one only when bTambahUrut is set.
    ''' For example, with URUT 1..3 already stored, the new row gets 3 by default and 4 with the
    ''' flag. Any error is swallowed, so callers get no signal that the insert failed.
    ''' </summary>
    Sub InsertTHistoris_SN(ByVal SN As String, ByVal TGL As Date, ByVal NO_FAKTUR As String, ByVal REF As String, ByVal RELASI As String, ByVal HARGA As Double, ByVal INPOS As String, Optional ByVal bTambahUrut As Boolean = False)
        Try
            Dim iUrut As Integer = 1
            If bValidFieldValueParam("THISTORIS_SN", "SN", SN) Then
                ' If MAX(URUT) is NULL, the lookup returns "", which cannot convert to Integer;
                ' the exception skips the insert.
                iUrut = GetFieldValueParam("THISTORIS_SN", "SN", SN, "MAX(URUT)")

                If bTambahUrut = True Then
                    iUrut += 1
                End If
            End If

            sSQL = "INSERT INTO THISTORIS_SN(SN,TGL,NO_FAKTUR,REF,RELASI,HARGA,INPOS,URUT) VALUES (" & vbCrLf
            sSQL &= "@SN,@TGL,@NO_FAKTUR,@REF,@RELASI,@HARGA,@INPOS,@URUT)"
            Using oCmd As New MySqlCommand(sSQL, CON)
                oCmd.Parameters.AddWithValue("@SN", SN)
                ' The date is bound as a "yyyy/MM/dd" string rather than a Date value.
                oCmd.Parameters.AddWithValue("@TGL", TGL.ToString("yyyy/MM/dd"))
                oCmd.Parameters.AddWithValue("@NO_FAKTUR", NO_FAKTUR)
                oCmd.Parameters.AddWithValue("@REF", REF)
                oCmd.Parameters.AddWithValue("@RELASI", RELASI)
                oCmd.Parameters.AddWithValue("@HARGA", HARGA)
                oCmd.Parameters.AddWithValue("@INPOS", INPOS)
                oCmd.Parameters.AddWithValue("@URUT", iUrut)
                oCmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Latest purchase price of an item (KLP, KODE). Each inner query takes the newest row by INPOS
    ''' from opening stock, purchases and received returns. The outer query keeps the newest of
    ''' those three. For example, if the latest purchase row has a higher INPOS than the latest
    ''' opening-stock row and there are no return rows, the purchase HARGA is returned. No rows, or
    ''' any error, gives 0.
    ''' </summary>
    Function HargaBeliAkhir(ByVal sKLP As String, ByVal sKODE As String) As Double
        Try
            Dim HARGA As Double = 0
            sSQL = "SELECT TB.* FROM(" & vbCrLf
            sSQL &= "SELECT TA.* FROM(SELECT HARGA,INPOS FROM TPERSEDIAANAWALB WHERE KLP=@KLP AND KODE=@KODE ORDER BY INPOS DESC LIMIT 1) TA" & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT TA.* FROM(SELECT HARGA,INPOS FROM TBELIB WHERE KLP=@KLP AND KODE=@KODE ORDER BY INPOS DESC LIMIT 1) TA" & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT TA.* FROM(SELECT HARGA,INPOS FROM TTERIMARETURB WHERE KLP=@KLP AND KODE=@KODE ORDER BY INPOS DESC LIMIT 1) TA" & vbCrLf
            sSQL &= ") TB ORDER BY TB.INPOS DESC LIMIT 1" & vbCrLf
            Dim oTable = New DataSet
            oTable = GetDataSetParam("HARGA", sSQL, New MySqlParameter("@KLP", sKLP), New MySqlParameter("@KODE", sKODE))
            If oTable.Tables("HARGA").Rows.Count > 0 Then
                HARGA = oTable.Tables("HARGA").Rows(0).Item("HARGA")
                Return HARGA
            Else
                Return 0
            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Reports whether a serial number is known. It is known when already in STATUS_SN, or when it
    ''' appears in opening-stock or purchase detail rows, or failing those in sales-return rows.
    ''' UpdateStatusAkhirSN is called for the serial number before True is returned in the last two
    ''' cases.
    ''' </summary>
    Function CekSN(ByVal sSN As String) As Boolean
        Try
            If Not bValidFieldValueParam("STATUS_SN", "SN", sSN) Then
                ' UNION ALL may return duplicate rows, but only the row count is checked.
                sSQL = "SELECT T1.SN FROM(SELECT SN FROM TPERSEDIAANAWALC WHERE SN=@SN UNION ALL SELECT SN FROM TBELIC WHERE SN=@SN) T1 "
                Dim oDataSet = New DataSet
                oDataSet = GetDataSetParam("SN", sSQL, New MySqlParameter("@SN", sSN))
                If oDataSet.Tables("SN").Rows.Count > 0 Then
                    UpdateStatusAkhirSN(sSN)
                    Return True
                Else
                    If bValidFieldValueParam("TRETURJUALC", "SN", sSN) Then
                        UpdateStatusAkhirSN(sSN)
                        Return True
                    Else
                        Return False
                    End If
                End If
            Else
                ' When an exception is caught, execution falls out of the function, so the result
                ' is the default False.
                Return True
            End If
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' The sSQL parameter hides the module-level variable of the same name. With bSP True it is a
    ''' stored procedure name. Runs on the shared CON and returns False on failure, showing the
    ''' error only when bMessage is True. The values of oValues fill @p0, @p1 ... in their order.
    ''' </summary>
    Function bExecuteSQL(ByVal sSQL As String, Optional ByVal bMessage As Boolean = True, Optional ByVal bSP As Boolean = False, Optional ByVal oValues() As Object = Nothing) As Boolean
        Dim oCmd As New MySqlCommand
        Try
            oCmd.Connection = CON
            If bSP = True Then
                oCmd.CommandType = CommandType.StoredProcedure
            Else
                oCmd.CommandType = CommandType.Text
            End If
            oCmd.CommandText = sSQL
            If oValues IsNot Nothing Then
                For i As Integer = 0 To oValues.Length - 1
                    oCmd.Parameters.AddWithValue("@p" & i, oValues(i))
                Next
            End If
            ' A CommandTimeout of 0 means the command is not cut off by a timeout.
            oCmd.CommandTimeout = 0
            oCmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            If bMessage = True Then MsgBox(ex.Message)
            Return False
        Finally
            ' The command is disposed in Finally so it is released on both the success and failure
            ' paths.
            oCmd.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Cost of one serial number: the HARGA of the newest row by INPOS across opening stock,
    ''' purchases and received returns, each joined detail-to-header on RECNUM_BARANG = RECNUM.
    ''' Purchase swap rows match on SN2, with INPOS3 standing in for INPOS. Sales returns are
    ''' consulted only when none of those sources has a row. No match gives 0; an error shows a
    ''' message and gives 0.
    ''' </summary>
    Function GetHPP_SN(ByVal sSN As String) As Double
        Try
            Dim HPP As Double = 0
            Dim GD As String = ""
            sSQL = "SELECT * FROM(" & vbCrLf
            sSQL &= "SELECT B.HARGA,C.INPOS FROM TPERSEDIAANAWALB B INNER JOIN TPERSEDIAANAWALC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN=@SN" & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT B.HARGA,C.INPOS FROM TBELIB B INNER JOIN TBELIC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN=@SN" & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT B.HARGA,C.INPOS FROM TTERIMARETURB B INNER JOIN TTERIMARETURC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN=@SN" & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            ' INPOS3 is aliased to INPOS so the union's ordering column lines up with the other
            ' branches.
            sSQL &= "SELECT B.HARGA,B.INPOS3 AS INPOS FROM TTUKARSNBELI B WHERE B.SN2=@SN" & vbCrLf
            sSQL &= ") T1 ORDER BY T1.INPOS DESC LIMIT 1" & vbCrLf
            Dim otable As New DataSet
            otable = GetDataSetParam("HARGA", sSQL, New MySqlParameter("@SN", sSN))
            If otable.Tables("HARGA").Rows.Count > 0 Then
                HPP = otable.Tables("HARGA").Rows(0).Item("HARGA")
                GD = otable.Tables("HARGA").Rows(0).Item("INPOS").ToString
            Else
                sSQL = "SELECT B.HARGA,C.INPOS FROM TRETURJUALB B INNER JOIN TRETURJUALC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN=@SN ORDER BY C.INPOS DESC LIMIT 1"
                Dim oDT As New DataSet
                oDT = GetDataSetParam("HARGA", sSQL, New MySqlParameter("@SN", sSN))
                If oDT.Tables("HARGA").Rows.Count > 0 Then
                    HPP = oDT.Tables("HARGA").Rows(0).Item("HARGA")
                    GD = oDT.Tables("HARGA").Rows(0).Item("INPOS").ToString
                End If
            End If
            Return HPP
        Catch ex As Exception
            MsgBox(ex.Message)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Weighted average cost of an item over opening stock, purchases and received returns:
    ''' SUM(TOTAL)/SUM(QTY). For example, rows of 100000 for 10 units and 50000 for 5 units give
    ''' 150000/15 = 10000.
    ''' </summary>
    Function GetHPP_T2(ByVal KLP As String, ByVal KODE As String) As Double
        Try
            Dim HPP As Double = 0
            sSQL = "SELECT SUM(TOTAL) AS HARGA,SUM(QTY) AS QTY,SUM(TOTAL)/SUM(QTY) AS HPP_T2 FROM(" & vbCrLf
            sSQL &= "SELECT B.TOTAL,B.QTY FROM TPERSEDIAANAWALB B WHERE B.KLP=@KLP AND B.KODE=@KODE" & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT B.TOTAL,B.QTY FROM TBELIB B WHERE B.KLP=@KLP AND B.KODE=@KODE" & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT B.TOTAL,B.QTY FROM TTERIMARETURB B WHERE B.KLP=@KLP AND B.KODE=@KODE" & vbCrLf
            sSQL &= ") T1;" & vbCrLf
            Dim otable As New DataSet
            otable = GetDataSetParam("HARGA", sSQL, New MySqlParameter("@KLP", KLP), New MySqlParameter("@KODE", KODE))
            ' An aggregate without GROUP BY always returns one row. With no matching rows, or a
            ' zero quantity sum, HPP_T2 comes back NULL, so this check keeps the result at 0.
            If otable.Tables("HARGA").Rows.Count > 0 AndAlso Not IsDBNull(otable.Tables("HARGA").Rows(0).Item("HPP_T2")) Then
                HPP = otable.Tables("HARGA").Rows(0).Item("HPP_T2")
            End If
            Return HPP
        Catch ex As Exception
            MsgBox(ex.Message)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Fills a new DataSet with a table named sTable; callers index Tables(sTable) by that same
    ''' name. Zero rows still creates the table, so the Rows.Count checks above are reached rather
    ''' than failing.
    ''' </summary>
    Private Function GetDataSetParam(ByVal sTable As String, ByVal sQuery As String, ByVal ParamArray oParams() As MySqlParameter) As DataSet
        Return OnCON(Function(oCon)
                         Dim oDS As New DataSet
                         Using oCmd As New MySqlCommand(sQuery, oCon)
                             oCmd.Parameters.AddRange(oParams)
                             oCmd.CommandTimeout = 0
                             Using oDA As New MySqlDataAdapter(oCmd)
                                 oDA.Fill(oDS, sTable)
                             End Using
                         End Using
                         Return oDS
                     End Function)
    End Function

    ''' <summary>
    ''' Runs one command of these helpers on the shared CON while a transaction holds it open;
    ''' otherwise (CON is closed between transactions) on CELLULAR's connection, opened behind its
    ''' licence check as ExecuteSQL opens it and closed after the command.
    ''' </summary>
    Private Function OnCON(Of T)(ByVal fn As Func(Of MySqlConnection, T)) As T
        ' Reusing the open CON keeps reads on the same connection as a running transaction, so
        ' they see its uncommitted work.
        If CON IsNot Nothing AndAlso CON.State = ConnectionState.Open Then Return fn(CON)
        Dim sState() As String = OpenConnection().Split(";"c)
        ' The first field of OpenConnection's result is a status; "0" or "1" is treated as
        ' failure, and the last field becomes the exception message. Any other status goes on to
        ' run the command.
        If sState(0) = "0" OrElse sState(0) = "1" Then Throw New InvalidOperationException(sState(sState.Length - 1))
        Try
            Return fn(CN)
        Finally
            ' CN is closed even when fn throws, so each command outside a transaction opens and
            ' closes its own connection.
            CN.Close()
        End Try
    End Function

    ''' <summary>
    ''' Returns the first value of sField for the row whose sKey equals sValue. Only sValue is bound
    ''' as a parameter. Table, key and field are placed into the SQL text, so sField may be an
    ''' expression such as MAX(URUT). No row or a NULL value both give "", so callers cannot tell
    ''' them apart.
    ''' </summary>
    Public Function GetFieldValueParam(ByVal sTable As String, ByVal sKey As String, ByVal sValue As String, ByVal sField As String) As Object
        Return OnCON(Function(oCon)
                         Using oCmd As New MySqlCommand("SELECT " & sField & " FROM " & sTable & " WHERE " & sKey & "=@VAL LIMIT 1", oCon)
                             oCmd.Parameters.AddWithValue("@VAL", sValue)
                             Dim oResult As Object = oCmd.ExecuteScalar()
                             If oResult Is Nothing OrElse IsDBNull(oResult) Then Return ""
                             Return oResult
                         End Using
                     End Function)
    End Function

    ''' <summary>
    ''' True when at least one row has sKey = sValue. ExecuteScalar returns Nothing when there is no
    ''' row, and the constant 1 otherwise, so NULLs in the table's columns do not affect the result.
    ''' </summary>
    Public Function bValidFieldValueParam(ByVal sTable As String, ByVal sKey As String, ByVal sValue As String) As Boolean
        Return OnCON(Function(oCon)
                         Using oCmd As New MySqlCommand("SELECT 1 FROM " & sTable & " WHERE " & sKey & "=@VAL LIMIT 1", oCon)
                             oCmd.Parameters.AddWithValue("@VAL", sValue)
                             Return oCmd.ExecuteScalar() IsNot Nothing
                         End Using
                     End Function)
    End Function

End Module
