' Builds and runs one INSERT ... SELECT that fills LPERSEDIAANAKHIR with a stock balance for each
' item, warehouse and tracking type, with sUserName written as UID. CreateTempTable2 concatenates
' a UNION ALL of movement rows from many transaction tables. In each row, QTY is positive when
' stock comes in and negative when it goes out, and only some incoming rows also carry a cost
' quantity and value. The middle query sums these rows, and the outer query joins MBARANG to price
' each total and attach unit, prices and two sort keys. Filters, sort options and the date cut-off
' come from the form's controls and form-level values such as sVersi, bMultiCabang and sUserName.
' User-typed filter text goes through EscapeSql before it is placed inside quoted literals.
Imports BELREVEX.CELLULAR
Partial Public Class frmLapPersediaanAkhir2
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Doubles every backslash and then every single quote, so the text can sit inside a quoted SQL
    ''' literal; for example O'Neil\x becomes O''Neil\\x. The backslash is doubled for servers that
    ''' read it as an escape character inside string literals.
    ''' </summary>
    Private Shared Function EscapeSql(ByVal sValue As String) As String
        Return Replace(Replace(sValue, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Builds the statement as a single string in three layers: T2 unions the raw movement rows, T1
    ''' sums them per KLP, KODE, NAMA, GD and TRACKING, and the outer SELECT joins MBARANG, derives
    ''' HARGA_BELI and the sort keys, and inserts the result. Nothing is returned; the only effect
    ''' is the rows added under UID = sUserName.
    ''' </summary>
    Private Sub CreateTempTable2()
        Try
            ' First sort key: the first checked box among CheckEdit0 to CheckEdit3 wins, and with
            ' none checked the SQL literal '' is used so SORT1 still receives a value.
            Dim sSort1 As String = "''"
            If CheckEdit0.Checked Then
                sSort1 = "MBARANG.NAMA"
            ElseIf CheckEdit1.Checked Then
                sSort1 = "MBARANG.PN"
            ElseIf CheckEdit2.Checked Then
                ' The group name is fetched by a correlated subquery on T1.KLP, so rows sort by
                ' the group's name rather than its code.
                sSort1 = "(SELECT NAMA FROM MKLPBARANG WHERE KODE=T1.KLP)"
            ElseIf CheckEdit3.Checked Then
                ' IFNULL keeps a warehouse that has no MGUDANG row from turning the whole CONCAT
                ' into NULL; warehouse G1 with no match sorts as 'G1 - '.
                sSort1 = "CONCAT(T1.GD,' - ',IFNULL((SELECT NAMA FROM MGUDANG WHERE KODE=T1.GD),''))"
            End If
            ' Second sort key, chosen from CheckEdit4 to CheckEdit7 with the same four expressions
            ' and the same fallback as the first.
            Dim sSort2 As String = "''"
            If CheckEdit4.Checked Then
                sSort2 = "MBARANG.NAMA"
            ElseIf CheckEdit5.Checked Then
                sSort2 = "MBARANG.PN"
            ElseIf CheckEdit6.Checked Then
                sSort2 = "(SELECT NAMA FROM MKLPBARANG WHERE KODE=T1.KLP)"
            ElseIf CheckEdit7.Checked Then
                sSort2 = "CONCAT(T1.GD,' - ',IFNULL((SELECT NAMA FROM MGUDANG WHERE KODE=T1.GD),''))"
            End If
            ' Average incoming cost per unit plus markup; the QTY_HPP=0 case returns 0 and also
            ' avoids dividing by zero. With JUMLAH 2000 and QTY_HPP 10 the average is 200; a
            ' MARKUP of 10 gives 220 when JMARKUP=0 (a percentage) and 210 otherwise (an amount
            ' added).
            Dim sHPP As String = "CASE WHEN T1.QTY_HPP=0 THEN 0 WHEN MBARANG.JMARKUP=0 THEN (T1.JUMLAH/T1.QTY_HPP)+((T1.JUMLAH/T1.QTY_HPP)*(MBARANG.MARKUP/100)) ELSE (T1.JUMLAH/T1.QTY_HPP)+MBARANG.MARKUP END"

            Dim sSQL As String = ""

            ' The column list must match the SELECT below one for one. MK is fixed to 'M', and
            ' INPOS, SN, BUKTI and RELASI are filled with '-'.
            sSQL = "INSERT INTO LPERSEDIAANAKHIR(UID,MK,KLP,KODE,NAMA,STD_BELI,STD_JUAL,QTY,SATUAN,TRACKING,JUMLAH,GD,INPOS,SN,BUKTI,RELASI,HARGA_BELI,SORT1,SORT2) " & vbCrLf
            ' TRACKING '4' rows get HARGA_BELI 1 because, in every source below that applies the
            ' CASE, their QTY holds a value total rather than a count. All other rows get the
            ' markup price from sHPP.
            sSQL = sSQL & "SELECT '" & EscapeSql(sUserName) & "','M' AS MK,T1.KLP,T1.KODE,T1.NAMA,MBARANG.HBELI AS STD_BELI,MBARANG.HJUAL AS STD_JUAL,T1.QTY,MBARANG.SATUAN,T1.TRACKING,T1.JUMLAH,T1.GD,'-' AS INPOS,'-' AS SN,'-' AS BUKTI,'-' AS RELASI,CASE WHEN T1.TRACKING='4' THEN 1 ELSE " & sHPP & " END AS HARGA_BELI," & sSort1 & " AS SORT1," & sSort2 & " AS SORT2 FROM(" & vbCrLf
            ' T1 sums per item, warehouse and tracking. Every row that removes stock contributes 0
            ' to QTY_HPP and JUMLAH, so JUMLAH/QTY_HPP is an average over incoming stock only.
            ' Purchases of 10 at 100 and 5 at 130 give JUMLAH 1650 and QTY_HPP 15, an average of
            ' 110, however much was sold.
            sSQL = sSQL & "SELECT T2.KLP,T2.KODE,NAMA,SUM(T2.QTY) AS QTY,T2.GD,T2.TRACKING,SUM(QTY_HPP) AS QTY_HPP,SUM(T2.JUMLAH) AS JUMLAH FROM(" & vbCrLf
            ' Every source SELECT must return the same eleven columns in the same order. UNION ALL
            ' matches columns by position, and T2 exposes the names of this first branch, GD
            ' included. For TRACKING '4', QTY takes B.TOTAL and QTY_HPP is 0, so those rows never
            ' enter the cost average.
            sSQL = sSQL & "SELECT A.CABANG,A.TGL,'BELI' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,CASE WHEN B.TRACKING='4' THEN 0 ELSE B.QTY END AS QTY_HPP,B.HARGA*B.QTY AS JUMLAH FROM TPERSEDIAANAWALA A INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4') " & vbCrLf

            ' CALRIVAN always limits every source to dtTgl. Other versions apply the cut-off only
            ' when cboTgl index 1 is chosen, and otherwise take all dates. Each branch below
            ' repeats this rule and must be kept identical.
            If sVersi = eVersi.CALRIVAN Then
                ' DATE() drops the time of day, so transactions on the chosen day itself are
                ' included. The '/' in the .NET format string is replaced by the current culture's
                ' date separator.
                sSQL = sSQL & "AND DATE(A.TGL)<='" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            Else
                If cboTgl.SelectedIndex = 1 Then
                    sSQL = sSQL & "AND DATE(A.TGL)<='" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
                End If
            End If

            sSQL = sSQL & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' Purchases have the same shape as the opening-stock rows, with HARGA*QTY as the value
            ' added.
            sSQL = sSQL & "SELECT A.CABANG,A.TGL,'BELI' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,CASE WHEN B.TRACKING='4' THEN 0 ELSE B.QTY END AS QTY_HPP,B.HARGA*B.QTY AS JUMLAH FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            If sVersi = eVersi.CALRIVAN Then
                sSQL = sSQL & "AND DATE(A.TGL)<='" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            Else
                If cboTgl.SelectedIndex = 1 Then
                    sSQL = sSQL & "AND DATE(A.TGL)<='" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
                End If
            End If

            sSQL = sSQL & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' Sales-return rows add stock and take B.TOTAL as their value instead of HARGA*QTY.
            sSQL = sSQL & "SELECT A.CABANG,A.TGL,'RJUAL' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,CASE WHEN B.TRACKING='4' THEN 0 ELSE B.QTY END AS QTY_HPP,B.TOTAL AS JUMLAH FROM TRETURJUALA A INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            If sVersi = eVersi.CALRIVAN Then
                sSQL = sSQL & "AND DATE(A.TGL)<='" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            Else
                If cboTgl.SelectedIndex = 1 Then
                    sSQL = sSQL & "AND DATE(A.TGL)<='" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
                End If
            End If

            sSQL = sSQL & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' When the MSYSTEM setting TRANSFER_GUDANG_SERAH_TERIMA is '0', only transfers with a
            ' non-blank USER_TERIMA count; otherwise all transfers count. The outgoing transfer
            ' branch reads the same setting with the same date filter, so a transfer is counted on
            ' both sides or on neither.
            If GetFieldValue("MSYSTEM", "", "TRANSFER_GUDANG_SERAH_TERIMA", "").ToString = "0" Then
                ' A.KE_GD sits in the GD position, so stock is credited to the receiving
                ' warehouse. Detail lines are summed here because this branch has its own GROUP
                ' BY.
                sSQL = sSQL & "SELECT A.CABANG,A.TGL,'PLUS' AS MK,A.KE_GD,CASE WHEN B.TRACKING='4' THEN SUM(B.TOTAL) ELSE SUM(B.QTY) END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,CASE WHEN B.TRACKING='4' THEN 0 ELSE SUM(B.QTY) END AS QTY_HPP,SUM(B.TOTAL) AS JUMLAH FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA WHERE IFNULL(A.USER_TERIMA,'')<>'' AND B.TRACKING IN ('2','4')" & vbCrLf
            Else
                sSQL = sSQL & "SELECT A.CABANG,A.TGL,'PLUS' AS MK,A.KE_GD,CASE WHEN B.TRACKING='4' THEN SUM(B.TOTAL) ELSE SUM(B.QTY) END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,CASE WHEN B.TRACKING='4' THEN 0 ELSE SUM(B.QTY) END AS QTY_HPP,SUM(B.TOTAL) AS JUMLAH FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA WHERE B.TRACKING IN ('2','4')" & vbCrLf
            End If


            If sVersi = eVersi.CALRIVAN Then
                sSQL = sSQL & "AND DATE(A.TGL)<='" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            Else
                If cboTgl.SelectedIndex = 1 Then
                    sSQL = sSQL & "AND DATE(A.TGL)<='" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
                End If
            End If

            ' The GROUP BY must come after the date condition, because that condition is part of
            ' this branch's WHERE clause.
            sSQL = sSQL & "GROUP BY A.TGL,A.CABANG,A.KE_GD,B.KLP,B.KODE,B.NAMA" & vbCrLf
            sSQL = sSQL & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' Adjustments are read twice, split by B.MK: 'MASUK' rows here add stock valued at
            ' HARGA*QTY, and 'KELUAR' rows further down subtract it.
            sSQL = sSQL & "SELECT A.CABANG,A.TGL,'PLUS' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,CASE WHEN B.TRACKING='4' THEN 0 ELSE B.QTY END AS QTY_HPP,B.HARGA*B.QTY AS JUMLAH FROM TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MK='MASUK' AND B.TRACKING IN ('2','4')" & vbCrLf
            If sVersi = eVersi.CALRIVAN Then
                sSQL = sSQL & "AND DATE(A.TGL)<='" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            Else
                If cboTgl.SelectedIndex = 1 Then
                    sSQL = sSQL & "AND DATE(A.TGL)<='" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
                End If
            End If

            sSQL = sSQL & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' Sales subtract stock. For TRACKING '4' the amount removed is HPP*QTY less
            ' NILAI_DISC; with HPP 50, QTY 3 and NILAI_DISC 20 the row carries -130.
            sSQL = sSQL & "SELECT A.CABANG,A.TGL,'JUAL' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN ((B.HPP*B.QTY)-B.NILAI_DISC)*-1 ELSE B.QTY*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            If sVersi = eVersi.CALRIVAN Then
                sSQL = sSQL & "AND DATE(A.TGL)<='" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            Else
                If cboTgl.SelectedIndex = 1 Then
                    sSQL = sSQL & "AND DATE(A.TGL)<='" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
                End If
            End If

            sSQL = sSQL & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' Purchase returns subtract quantity but add nothing to QTY_HPP or JUMLAH, so they
            ' leave the average cost unchanged.
            sSQL = sSQL & "SELECT A.CABANG,A.TGL,'RBELI' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL*-1 ELSE B.QTY*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TRETURBELIA A INNER JOIN TRETURBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            If sVersi = eVersi.CALRIVAN Then
                sSQL = sSQL & "AND DATE(A.TGL)<='" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            Else
                If cboTgl.SelectedIndex = 1 Then
                    sSQL = sSQL & "AND DATE(A.TGL)<='" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
                End If
            End If

            sSQL = sSQL & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            If GetFieldValue("MSYSTEM", "", "TRANSFER_GUDANG_SERAH_TERIMA", "").ToString = "0" Then
                ' A.DR_GD in the GD position debits the sending warehouse with the negated summed
                ' quantity.
                sSQL = sSQL & "SELECT A.CABANG,A.TGL,'MINUS' AS MK,A.DR_GD,CASE WHEN B.TRACKING='4' THEN SUM(B.TOTAL)*-1 ELSE SUM(B.QTY)*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA WHERE IFNULL(A.USER_TERIMA,'')<>'' AND B.TRACKING IN ('2','4')" & vbCrLf
            Else
                sSQL = sSQL & "SELECT A.CABANG,A.TGL,'MINUS' AS MK,A.DR_GD,CASE WHEN B.TRACKING='4' THEN SUM(B.TOTAL)*-1 ELSE SUM(B.QTY)*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA WHERE B.TRACKING IN ('2','4')" & vbCrLf
            End If

            If sVersi = eVersi.CALRIVAN Then
                sSQL = sSQL & "AND DATE(A.TGL)<='" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            Else
                If cboTgl.SelectedIndex = 1 Then
                    sSQL = sSQL & "AND DATE(A.TGL)<='" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
                End If
            End If

            ' Grouping mirrors the incoming transfer branch, with DR_GD in place of KE_GD.
            sSQL = sSQL & "GROUP BY A.TGL,A.CABANG,A.DR_GD,B.KLP,B.KODE,B.NAMA" & vbCrLf
            sSQL = sSQL & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A.CABANG,A.TGL,'MINUS' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL*-1 ELSE B.QTY*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MK='KELUAR' AND B.TRACKING IN ('2','4')" & vbCrLf
            If sVersi = eVersi.CALRIVAN Then
                sSQL = sSQL & "AND DATE(A.TGL)<='" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            Else
                If cboTgl.SelectedIndex = 1 Then
                    sSQL = sSQL & "AND DATE(A.TGL)<='" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
                End If
            End If

            sSQL = sSQL & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' TTERIMARETUR rows add stock and, unlike the TTERIMARETUR2 rows further down, also
            ' feed the cost average with HARGA*QTY.
            sSQL = sSQL & "SELECT A.CABANG,A.TGL,'TERIMA' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,CASE WHEN B.TRACKING='4' THEN 0 ELSE B.QTY END AS QTY_HPP,B.HARGA*B.QTY AS JUMLAH FROM TTERIMARETURA A INNER JOIN TTERIMARETURB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            If sVersi = eVersi.CALRIVAN Then
                sSQL = sSQL & "AND DATE(A.TGL)<='" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            Else
                If cboTgl.SelectedIndex = 1 Then
                    sSQL = sSQL & "AND DATE(A.TGL)<='" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
                End If
            End If

            sSQL = sSQL & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A.CABANG,A.TGL,'GANTI' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL*-1 ELSE B.QTY*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TGANTIRETURA A INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            If sVersi = eVersi.CALRIVAN Then
                sSQL = sSQL & "AND DATE(A.TGL)<='" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            Else
                If cboTgl.SelectedIndex = 1 Then
                    sSQL = sSQL & "AND DATE(A.TGL)<='" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
                End If
            End If

            'GANTI KODE AREA BAR PUSAT UNTUK PENGAMBILAN DATA RETUR KE PUSAT (POS)
            sSQL = sSQL & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' TPOSB lines have no tracking filter; every paid line is forced to TRACKING '2' with
            ' CABANG '00', so all of them land in the count-based group. Only headers with STATUS
            ' 'BAYAR' are read.
            sSQL = sSQL & "SELECT '00' AS CABANG,A.TGL,'POS' AS MK,B.GD,B.QTY*-1 AS QTY,B.KLP,B.KODE,B.NAMA,'2' AS TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TPOSA A INNER JOIN TPOSB B ON A.INV=B.INV WHERE A.STATUS='BAYAR' " & vbCrLf
            If sVersi = eVersi.CALRIVAN Then
                sSQL = sSQL & "AND DATE(A.TGL)<='" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            Else
                If cboTgl.SelectedIndex = 1 Then
                    sSQL = sSQL & "AND DATE(A.TGL)<='" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
                End If
            End If

            sSQL = sSQL & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' TPOS2B keeps its own TRACKING and is filtered to '2' and '4' like the other sources,
            ' but QTY is B.QTY negated for both tracking values.
            sSQL = sSQL & "SELECT '00' AS CABANG,A.TGL,'POS' AS MK,B.GD,B.QTY*-1 AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TPOS2A A INNER JOIN TPOS2B B ON A.INV=B.INV WHERE A.STATUS='BAYAR' AND B.TRACKING IN ('2','4')" & vbCrLf
            If sVersi = eVersi.CALRIVAN Then
                sSQL = sSQL & "AND DATE(A.TGL)<='" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            Else
                If cboTgl.SelectedIndex = 1 Then
                    sSQL = sSQL & "AND DATE(A.TGL)<='" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
                End If
            End If

            'PINDAHKAN RETUR 2 KE SINI,KARNA SEBELUM DIPINDAHKAN DIANGGAP PERSEDIAAN DULU GITU (BUAT SBY)
            Select Case sVersi
                ' Only BELNORIO and EDI include TPENGEMBALIANSERVICEC rows, as an outgoing
                ' movement. Inside this case sVersi cannot be CALRIVAN, so the cut-off below
                ' depends on cboTgl alone.
                Case eVersi.BELNORIO, eVersi.EDI
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    sSQL = sSQL & "SELECT A.CABANG,A.TGL,'MINUS' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL*-1 ELSE B.QTY*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TPENGEMBALIANSERVICEA A INNER JOIN TPENGEMBALIANSERVICEC B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
                    If sVersi = eVersi.CALRIVAN Then
                        sSQL = sSQL & "AND DATE(A.TGL)<='" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
                    Else
                        If cboTgl.SelectedIndex = 1 Then
                            sSQL = sSQL & "AND DATE(A.TGL)<='" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
                        End If
                    End If
            End Select

            sSQL = sSQL & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' TRETURBELI2 and TRETURJUAL2 follow the same signs and values as TRETURBELI and
            ' TRETURJUAL above.
            sSQL = sSQL & "SELECT A.CABANG,A.TGL,'RBELI' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL*-1 ELSE B.QTY*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TRETURBELI2A A INNER JOIN TRETURBELI2B B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            If sVersi = eVersi.CALRIVAN Then
                sSQL = sSQL & "AND DATE(A.TGL)<='" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            Else
                If cboTgl.SelectedIndex = 1 Then
                    sSQL = sSQL & "AND DATE(A.TGL)<='" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
                End If
            End If

            sSQL = sSQL & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A.CABANG,A.TGL,'RJUAL' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,CASE WHEN B.TRACKING='4' THEN 0 ELSE B.QTY END AS QTY_HPP,B.TOTAL AS JUMLAH FROM TRETURJUAL2A A INNER JOIN TRETURJUAL2B B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            If sVersi = eVersi.CALRIVAN Then
                sSQL = sSQL & "AND DATE(A.TGL)<='" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            Else
                If cboTgl.SelectedIndex = 1 Then
                    sSQL = sSQL & "AND DATE(A.TGL)<='" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
                End If
            End If

            'PENERIMAAN SENDIRI
            sSQL = sSQL & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' These rows add stock but put 0 into QTY_HPP and JUMLAH, so they raise the balance
            ' without moving the average cost. CABANG is left blank.
            sSQL = sSQL & "SELECT '' AS CABANG,A.TGL,'TERIMA' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TTERIMARETUR2A A INNER JOIN TTERIMARETUR2C B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            If sVersi = eVersi.CALRIVAN Then
                sSQL = sSQL & "AND DATE(A.TGL)<='" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            Else
                If cboTgl.SelectedIndex = 1 Then
                    sSQL = sSQL & "AND DATE(A.TGL)<='" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
                End If
            End If

            sSQL = sSQL & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' Labelled 'TERIMA' but subtracts stock; T1 never reads MK, so only the sign of QTY
            ' matters.
            sSQL = sSQL & "SELECT '' AS CABANG,A.TGL,'TERIMA' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL*-1 ELSE B.QTY*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TGANTIRETUR2A A INNER JOIN TGANTIRETUR2C B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            If sVersi = eVersi.CALRIVAN Then
                sSQL = sSQL & "AND DATE(A.TGL)<='" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            Else
                If cboTgl.SelectedIndex = 1 Then
                    sSQL = sSQL & "AND DATE(A.TGL)<='" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
                End If
            End If

            sSQL = sSQL & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' TTUKARTAMBAHB is read twice, split by TIPE_BARANG: 'M' lines add stock valued at
            ' HARGA*QTY, and 'K' lines below subtract it.
            sSQL = sSQL & "SELECT A.CABANG,A.TGL,'PLUS' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,CASE WHEN B.TRACKING='4' THEN 0 ELSE B.QTY END AS QTY_HPP,B.HARGA*B.QTY AS JUMLAH FROM TTUKARTAMBAHA A INNER JOIN TTUKARTAMBAHB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TIPE_BARANG='M' AND B.TRACKING IN ('2','4')" & vbCrLf
            If sVersi = eVersi.CALRIVAN Then
                sSQL = sSQL & "AND DATE(A.TGL)<='" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            Else
                If cboTgl.SelectedIndex = 1 Then
                    sSQL = sSQL & "AND DATE(A.TGL)<='" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
                End If
            End If

            sSQL = sSQL & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A.CABANG,A.TGL,'MINUS' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL*-1 ELSE B.QTY*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TTUKARTAMBAHA A INNER JOIN TTUKARTAMBAHB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TIPE_BARANG='K' AND B.TRACKING IN ('2','4')" & vbCrLf
            If sVersi = eVersi.CALRIVAN Then
                sSQL = sSQL & "AND DATE(A.TGL)<='" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            Else
                If cboTgl.SelectedIndex = 1 Then
                    sSQL = sSQL & "AND DATE(A.TGL)<='" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
                End If
            End If

            sSQL = sSQL & vbCrLf
            ' CABANG and TGL are not grouped in T1, so the balance combines all branches and every
            ' date up to the cut-off.
            sSQL = sSQL & ") T2" & vbCrLf
            sSQL = sSQL & "GROUP BY T2.KLP,T2.KODE,T2.NAMA,T2.GD,T2.TRACKING" & vbCrLf
            sSQL = sSQL & ") T1" & vbCrLf
            ' The INNER JOIN drops any total whose KLP and KODE have no MBARANG row. MBARANG
            ' supplies SATUAN, HBELI, HJUAL, MARKUP and JMARKUP.
            sSQL = sSQL & "INNER JOIN MBARANG ON T1.KLP=MBARANG.KLP AND T1.KODE=MBARANG.KODE" & vbCrLf
            ' WHERE 1=1 lets every optional filter below begin with AND.
            sSQL = sSQL & "WHERE 1=1 " & vbCrLf

            'NOMOR PART
            If txtPN_d.Text <> "" Then
                ' Item filters are exclusive and checked in this order: part number, name, item
                ' code, group. A % in the first box switches to LIKE; otherwise the two boxes form
                ' a BETWEEN range, and an empty second box gives an exact match, e.g. BETWEEN
                ' 'AB100' AND 'AB100'.
                If txtPN_d.Text.Contains("%") = True Then
                    sSQL = sSQL & "AND MBARANG.PN LIKE '" & EscapeSql(txtPN_d.Text) & "' " & vbCrLf
                Else
                    sSQL = sSQL & "AND MBARANG.PN BETWEEN '" & EscapeSql(txtPN_d.Text) & "' AND '" & EscapeSql(If(txtPN_s.Text = "", txtPN_d.Text, txtPN_s.Text)) & "' " & vbCrLf
                End If
            Else
                If txtNamaBarang.Text <> "" Then
                    ' The name matches as a substring. A typed % or _ still acts as a LIKE
                    ' wildcard, because EscapeSql changes only backslashes and quotes.
                    sSQL = sSQL & "AND MBARANG.NAMA LIKE '%" & EscapeSql(txtNamaBarang.Text) & "%' " & vbCrLf
                Else

                    'KODE BARANG
                    If txtKodeBarang.Text <> "" Then
                        ' An item is identified by KLP and KODE together, as in the MBARANG join,
                        ' so the group box is used alongside the code.
                        sSQL = sSQL & "AND T1.KLP='" & EscapeSql(txtKlpBarang.Text) & "' AND T1.KODE='" & EscapeSql(txtKodeBarang.Text) & "' " & vbCrLf
                    Else
                        'KLP BARANG
                        If txtKlpBarang.Text <> "" Then
                            ' The chosen group's INISIAL is looked up, then every group whose
                            ' INISIAL starts with it is included; with INISIAL AC, groups AC and
                            ' ACX both go into the IN list.
                            Dim sVal As String = GetFieldValue("MKLPBARANG", "KODE='" & EscapeSql(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                            Dim DS As New DataSet
                            DS = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & EscapeSql(sVal) & "%'")
                            ' If no group matches, no KLP condition is added and every group
                            ' passes.
                            If DS.Tables("MKLPBARANG").Rows.Count > 0 Then
                                sSQL = sSQL & " AND T1.KLP IN ( "
                                For i As Integer = 0 To DS.Tables("MKLPBARANG").Rows.Count - 1
                                    sSQL = sSQL & "'" & DS.Tables("MKLPBARANG").Rows(i).Item("KODE") & "'"
                                    ' A comma follows each code except the last.
                                    If i <> DS.Tables("MKLPBARANG").Rows.Count - 1 Then sSQL = sSQL & ","
                                Next
                                sSQL = sSQL & ")"
                            End If
                        End If
                    End If
                End If
            End If

            'GUDANG
            If Me.txtGD_d.Text <> "" And Me.txtGD_s.Text = "" Then
                ' A single warehouse code filters by equality. Filling the second box turns this
                ' into a BETWEEN range, with the first box as the lower bound.
                sSQL = sSQL & "AND T1.GD='" & EscapeSql(Me.txtGD_d.Text) & "' " & vbCrLf
            End If
            If Me.txtGD_s.Text <> "" Then
                sSQL = sSQL & "AND T1.GD BETWEEN '" & EscapeSql(Me.txtGD_d.Text) & "' AND '" & EscapeSql(Me.txtGD_s.Text) & "' " & vbCrLf
            End If
            If Me.txtGD_d.Text = "" And Me.txtGD_s.Text = "" Then
                ' With no warehouse typed, single-branch setups whose MSYSTEM MLOGIN_GD is '0'
                ' limit every user except ADMINISTRATOR (compared in upper case) to the warehouses
                ' listed for them in MLOGIN_GD. A user who has a row with GD 'SG' is not limited.
                If Not bMultiCabang Then
                    If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                        If sUserName.ToUpper <> "ADMINISTRATOR" Then
                            If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & EscapeSql(sUserName) & "'") Then
                                sSQL = sSQL & "AND T1.GD IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & EscapeSql(sUserName) & "') " & vbCrLf
                            End If
                        End If
                    End If
                End If
            End If

            ' Runs the finished INSERT; a failure here or anywhere while building the string lands
            ' in the catch.
            ExecuteSQL(sSQL)

        Catch Ex As Exception
            ' The error is only shown to the user and not rethrown, so the caller cannot tell from
            ' this method that the insert failed.
            MsgBox(Ex.Message)
        End Try
    End Sub


End Class
