' Rebuilds a per-user stock snapshot in LPERSEDIAANAKHIR with one INSERT ... SELECT built as text.
' An inner UNION ALL gathers stock movements from the transaction tables as signed rows, with
' inbound rows positive and outbound rows negative. An outer GROUP BY nets them per item,
' warehouse and tracking type. The result is joined to MBARANG to add standard prices, a derived
' buying price and two sort keys. The form controls set the date cut-off, the supplier, item,
' group and warehouse filters, and the sort keys, all read at the moment the method runs; rows are
' stamped with sUserName in UID.
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient

Partial Public Class frmUpdateHargaStock
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Only inserts and deletes nothing, so rows already stored under the same UID stay in the
    ''' table beside the new ones unless something else clears them first.
    ''' </summary>
    Private Sub CreateTempTable2()
        Try
            ' The first checked box among CheckEdit0..3 picks the SQL expression for SORT1. With
            ' none checked it stays a quoted constant, so every row gets the same SORT1. The
            ' expression is spliced into the outer SELECT, so it may only reference T1 and
            ' MBARANG.
            Dim sSort1 As String = "''"
            If CheckEdit0.Checked = True Then
                sSort1 = "MBARANG.NAMA"
            ElseIf CheckEdit1.Checked = True Then
                sSort1 = "MBARANG.PN"
            ElseIf CheckEdit2.Checked = True Then
                sSort1 = "(SELECT NAMA FROM MKLPBARANG WHERE KODE=T1.KLP)"
            ElseIf CheckEdit3.Checked = True Then
                ' IFNULL keeps the warehouse code when MGUDANG has no matching name, because
                ' CONCAT returns NULL if any argument is NULL; a code G1 with no name still yields
                ' "G1 - ".
                sSort1 = "CONCAT(T1.GD,' - ',IFNULL((SELECT NAMA FROM MGUDANG WHERE KODE=T1.GD),''))"
            End If

            ' Chosen from CheckEdit4..7 independently of SORT1, so both keys can end up as the
            ' same expression.
            Dim sSort2 As String = "''"
            If CheckEdit4.Checked = True Then
                sSort2 = "MBARANG.NAMA"
            ElseIf CheckEdit5.Checked = True Then
                sSort2 = "MBARANG.PN"
            ElseIf CheckEdit6.Checked = True Then
                sSort2 = "(SELECT NAMA FROM MKLPBARANG WHERE KODE=T1.KLP)"
            ElseIf CheckEdit7.Checked = True Then
                sSort2 = "CONCAT(T1.GD,' - ',IFNULL((SELECT NAMA FROM MGUDANG WHERE KODE=T1.GD),''))"
            End If

            ' Buying price is the average cost JUMLAH/QTY_HPP plus a markup. JMARKUP=0 treats
            ' MARKUP as a percentage, any other value as a fixed amount. Example: JUMLAH 1,000,000
            ' over QTY_HPP 100 gives 10,000; MARKUP 10 with JMARKUP=0 gives 11,000, and MARKUP 500
            ' with JMARKUP=1 gives 10,500. Only inbound rows add to QTY_HPP, so an item with
            ' outbound movements only has no average cost and gets buying price 0.
            Dim sHargaBeli As String = "CASE WHEN T1.QTY_HPP=0 THEN 0 WHEN MBARANG.JMARKUP=0 THEN (T1.JUMLAH/T1.QTY_HPP)+((T1.JUMLAH/T1.QTY_HPP)*(MBARANG.MARKUP/100)) ELSE (T1.JUMLAH/T1.QTY_HPP)+MBARANG.MARKUP END"

            Dim strSQL As String = ""
            ' MySQL maps the INSERT column list to the SELECT list by position, not by alias, so
            ' both lists must keep the same order when a column is added.
            strSQL = "INSERT INTO LPERSEDIAANAKHIR(UID,MK,KLP,KODE,NAMA,STD_BELI,STD_JUAL,QTY,SATUAN,TRACKING,JUMLAH,GD,INPOS,SN,BUKTI,RELASI,HARGA_BELI,SORT1,SORT2) " & vbCrLf
            ' Rows with TRACKING '4' get HARGA_BELI 1 whatever their cost; all other rows use the
            ' average-cost expression. STD_BELI and STD_JUAL are copied unchanged from MBARANG.
            strSQL = strSQL & "SELECT '" & sUserName & "','M' AS MK,T1.KLP,T1.KODE,T1.NAMA,MBARANG.HBELI AS STD_BELI,MBARANG.HJUAL AS STD_JUAL,T1.QTY,MBARANG.SATUAN,T1.TRACKING,T1.JUMLAH,T1.GD,'-' AS INPOS,'-' AS SN,'-' AS BUKTI,'-' AS RELASI,CASE WHEN T1.TRACKING='4' THEN 1 ELSE " & sHargaBeli & " END AS HARGA_BELI," & sSort1 & " AS SORT1," & sSort2 & " AS SORT2 FROM(" & vbCrLf
            ' Nets movements per KLP, KODE, NAMA, GD and TRACKING. Example: opening stock of 5 at
            ' 9,000 (45,000), a purchase of 10 at 10,500 (105,000) and a sale of 3 give QTY 12,
            ' QTY_HPP 15 and JUMLAH 150,000, so the average cost is 10,000. Outbound rows add 0 to
            ' both sums, so the average covers everything received, not what remains.
            strSQL = strSQL & "SELECT T2.KLP,T2.KODE,NAMA,SUM(T2.QTY) AS QTY,T2.GD,T2.TRACKING,SUM(QTY_HPP) AS QTY_HPP,SUM(T2.JUMLAH) AS JUMLAH FROM(" & vbCrLf

            ' Each branch must return the same eleven columns in this order. UNION ALL takes
            ' column names from this first branch, so A.KE_GD and A.DR_GD in later branches arrive
            ' as T2.GD. Only TRACKING '2' and '4' rows count; for '4' the QTY column carries
            ' B.TOTAL in place of B.QTY and QTY_HPP is 0.
            strSQL = strSQL & "SELECT A.CABANG,A.TGL,'BELI' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,CASE WHEN B.TRACKING='4' THEN 0 ELSE B.QTY END AS QTY_HPP,B.HARGA*B.QTY AS JUMLAH FROM TPERSEDIAANAWALA A INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4') " & vbCrLf
            ' The server version always applies the cut-off; other versions apply it only when
            ' cboTgl.SelectedIndex is 1 and otherwise include all dates. DATE() drops the time, so
            ' the whole chosen day counts. In a .NET format string, '/' becomes the culture's date
            ' separator, and MySQL accepts any punctuation as the delimiter.
            If sVersi = eVersi.VERSI_SERVER Then
                strSQL = strSQL & "AND DATE(A.TGL)<='" & Me.dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            ElseIf cboTgl.SelectedIndex = 1 Then
                strSQL = strSQL & "AND DATE(A.TGL)<='" & Me.dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            End If
            ' The supplier filter is appended only to this opening-stock branch. Purchases and
            ' every other movement for the same items are summed regardless of supplier.
            If txtSupp_d.Text <> "" Then
                strSQL = strSQL & "AND A.SUPP='" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' " & vbCrLf
            End If
            ' The line break before each UNION ALL keeps it from running into the preceding WHERE
            ' condition.
            strSQL = strSQL & vbCrLf
            strSQL = strSQL & "UNION ALL" & vbCrLf
            strSQL = strSQL & "SELECT A.CABANG,A.TGL,'BELI' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,CASE WHEN B.TRACKING='4' THEN 0 ELSE B.QTY END AS QTY_HPP,B.HARGA*B.QTY AS JUMLAH FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            If sVersi = eVersi.VERSI_SERVER Then
                strSQL = strSQL & "AND DATE(A.TGL)<='" & Me.dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            ElseIf cboTgl.SelectedIndex = 1 Then
                strSQL = strSQL & "AND DATE(A.TGL)<='" & Me.dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            End If
            strSQL = strSQL & vbCrLf
            strSQL = strSQL & "UNION ALL" & vbCrLf
            ' Sales returns add quantity and cost basis. Their value comes from B.TOTAL, where
            ' purchases and opening stock use HARGA*QTY.
            strSQL = strSQL & "SELECT A.CABANG,A.TGL,'RJUAL' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,CASE WHEN B.TRACKING='4' THEN 0 ELSE B.QTY END AS QTY_HPP,B.TOTAL AS JUMLAH FROM TRETURJUALA A INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            If sVersi = eVersi.VERSI_SERVER Then
                strSQL = strSQL & "AND DATE(A.TGL)<='" & Me.dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            ElseIf cboTgl.SelectedIndex = 1 Then
                strSQL = strSQL & "AND DATE(A.TGL)<='" & Me.dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            End If
            strSQL = strSQL & vbCrLf
            strSQL = strSQL & "UNION ALL" & vbCrLf
            ' When TRANSFER_GUDANG_SERAH_TERIMA reads "0", only transfers with a non-empty
            ' USER_TERIMA are counted; any other value counts every transfer. The same test is
            ' repeated for the outgoing leg, so both sides of a transfer are included or excluded
            ' together.
            If GetFieldValue("MSYSTEM", "", "TRANSFER_GUDANG_SERAH_TERIMA", "").ToString = "0" Then
                ' The incoming leg credits the destination KE_GD with both quantity and
                ' SUM(B.TOTAL) value. The outgoing leg removes quantity only, so a transfer shifts
                ' cost basis into the destination warehouse.
                strSQL = strSQL & "SELECT A.CABANG,A.TGL,'PLUS' AS MK,A.KE_GD,CASE WHEN B.TRACKING='4' THEN SUM(B.TOTAL) ELSE SUM(B.QTY) END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,CASE WHEN B.TRACKING='4' THEN 0 ELSE SUM(B.QTY) END AS QTY_HPP,SUM(B.TOTAL) AS JUMLAH FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA WHERE IFNULL(A.USER_TERIMA,'')<>'' AND B.TRACKING IN ('2','4')" & vbCrLf
            Else
                strSQL = strSQL & "SELECT A.CABANG,A.TGL,'PLUS' AS MK,A.KE_GD,CASE WHEN B.TRACKING='4' THEN SUM(B.TOTAL) ELSE SUM(B.QTY) END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,CASE WHEN B.TRACKING='4' THEN 0 ELSE SUM(B.QTY) END AS QTY_HPP,SUM(B.TOTAL) AS JUMLAH FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA WHERE B.TRACKING IN ('2','4')" & vbCrLf
            End If
            If sVersi = eVersi.VERSI_SERVER Then
                strSQL = strSQL & "AND DATE(A.TGL)<='" & Me.dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            ElseIf cboTgl.SelectedIndex = 1 Then
                strSQL = strSQL & "AND DATE(A.TGL)<='" & Me.dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            End If
            ' The SUMs require this GROUP BY. It must follow the optional date condition, so any
            ' extra WHERE text for transfers has to be appended before this line.
            strSQL = strSQL & "GROUP BY A.TGL,A.CABANG,A.KE_GD,B.KLP,B.KODE,B.NAMA,B.TRACKING" & vbCrLf
            strSQL = strSQL & vbCrLf
            strSQL = strSQL & "UNION ALL" & vbCrLf
            ' Adjustments split by B.MK: 'MASUK' rows add stock with HARGA*QTY value here, and
            ' 'KELUAR' rows are subtracted further down.
            strSQL = strSQL & "SELECT A.CABANG,A.TGL,'PLUS' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,CASE WHEN B.TRACKING='4' THEN 0 ELSE B.QTY END AS QTY_HPP,B.HARGA*B.QTY AS JUMLAH FROM TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MK='MASUK' AND B.TRACKING IN ('2','4')" & vbCrLf
            If sVersi = eVersi.VERSI_SERVER Then
                strSQL = strSQL & "AND DATE(A.TGL)<='" & Me.dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            ElseIf cboTgl.SelectedIndex = 1 Then
                strSQL = strSQL & "AND DATE(A.TGL)<='" & Me.dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            End If
            strSQL = strSQL & vbCrLf
            strSQL = strSQL & "UNION ALL" & vbCrLf
            ' Sales subtract quantity, or HPP*QTY less NILAI_DISC for TRACKING '4'. QTY_HPP and
            ' JUMLAH are 0, so sales never move the average cost.
            strSQL = strSQL & "SELECT A.CABANG,A.TGL,'JUAL' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN ((B.HPP*B.QTY)-B.NILAI_DISC)*-1 ELSE B.QTY*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            If sVersi = eVersi.VERSI_SERVER Then
                strSQL = strSQL & "AND DATE(A.TGL)<='" & Me.dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            ElseIf cboTgl.SelectedIndex = 1 Then
                strSQL = strSQL & "AND DATE(A.TGL)<='" & Me.dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            End If
            strSQL = strSQL & vbCrLf
            strSQL = strSQL & "UNION ALL" & vbCrLf
            ' Purchase returns reduce quantity but leave QTY_HPP and JUMLAH unchanged, so the
            ' returned goods still count in the average.
            strSQL = strSQL & "SELECT A.CABANG,A.TGL,'RBELI' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL*-1 ELSE B.QTY*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TRETURBELIA A INNER JOIN TRETURBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            If sVersi = eVersi.VERSI_SERVER Then
                strSQL = strSQL & "AND DATE(A.TGL)<='" & Me.dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            ElseIf cboTgl.SelectedIndex = 1 Then
                strSQL = strSQL & "AND DATE(A.TGL)<='" & Me.dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            End If
            strSQL = strSQL & vbCrLf
            strSQL = strSQL & "UNION ALL" & vbCrLf
            If GetFieldValue("MSYSTEM", "", "TRANSFER_GUDANG_SERAH_TERIMA", "").ToString = "0" Then
                strSQL = strSQL & "SELECT A.CABANG,A.TGL,'MINUS' AS MK,A.DR_GD,CASE WHEN B.TRACKING='4' THEN SUM(B.TOTAL)*-1 ELSE SUM(B.QTY)*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA WHERE IFNULL(A.USER_TERIMA,'')<>'' AND B.TRACKING IN ('2','4')" & vbCrLf
            Else
                strSQL = strSQL & "SELECT A.CABANG,A.TGL,'MINUS' AS MK,A.DR_GD,CASE WHEN B.TRACKING='4' THEN SUM(B.TOTAL)*-1 ELSE SUM(B.QTY)*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA WHERE B.TRACKING IN ('2','4')" & vbCrLf
            End If
            If sVersi = eVersi.VERSI_SERVER Then
                strSQL = strSQL & "AND DATE(A.TGL)<='" & Me.dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            ElseIf cboTgl.SelectedIndex = 1 Then
                strSQL = strSQL & "AND DATE(A.TGL)<='" & Me.dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            End If
            ' Groups by the source warehouse DR_GD, mirroring the incoming leg's grouping by
            ' KE_GD.
            strSQL = strSQL & "GROUP BY A.TGL,A.CABANG,A.DR_GD,B.KLP,B.KODE,B.NAMA,B.TRACKING" & vbCrLf
            strSQL = strSQL & vbCrLf
            strSQL = strSQL & "UNION ALL" & vbCrLf
            strSQL = strSQL & "SELECT A.CABANG,A.TGL,'MINUS' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL*-1 ELSE B.QTY*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MK='KELUAR' AND B.TRACKING IN ('2','4')" & vbCrLf
            If sVersi = eVersi.VERSI_SERVER Then
                strSQL = strSQL & "AND DATE(A.TGL)<='" & Me.dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            ElseIf cboTgl.SelectedIndex = 1 Then
                strSQL = strSQL & "AND DATE(A.TGL)<='" & Me.dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            End If
            strSQL = strSQL & vbCrLf
            strSQL = strSQL & "UNION ALL" & vbCrLf
            ' Received returns add stock with value, the same way purchases do.
            strSQL = strSQL & "SELECT A.CABANG,A.TGL,'TERIMA' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,CASE WHEN B.TRACKING='4' THEN 0 ELSE B.QTY END AS QTY_HPP,B.HARGA*B.QTY AS JUMLAH FROM TTERIMARETURA A INNER JOIN TTERIMARETURB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            If sVersi = eVersi.VERSI_SERVER Then
                strSQL = strSQL & "AND DATE(A.TGL)<='" & Me.dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            ElseIf cboTgl.SelectedIndex = 1 Then
                strSQL = strSQL & "AND DATE(A.TGL)<='" & Me.dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            End If
            strSQL = strSQL & vbCrLf
            strSQL = strSQL & "UNION ALL" & vbCrLf
            strSQL = strSQL & "SELECT A.CABANG,A.TGL,'GANTI' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL*-1 ELSE B.QTY*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TGANTIRETURA A INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            If sVersi = eVersi.VERSI_SERVER Then
                strSQL = strSQL & "AND DATE(A.TGL)<='" & Me.dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            ElseIf cboTgl.SelectedIndex = 1 Then
                strSQL = strSQL & "AND DATE(A.TGL)<='" & Me.dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            End If
            strSQL = strSQL & vbCrLf
            strSQL = strSQL & "UNION ALL" & vbCrLf
            ' These POS lines have no tracking filter and are all counted as TRACKING '2' under
            ' CABANG '00'. Only invoices with STATUS 'BAYAR' reduce stock.
            strSQL = strSQL & "SELECT '00' AS CABANG,A.TGL,'POS' AS MK,B.GD,B.QTY*-1 AS QTY,B.KLP,B.KODE,B.NAMA,'2' AS TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TPOSA A INNER JOIN TPOSB B ON A.INV=B.INV WHERE A.STATUS='BAYAR' " & vbCrLf
            If sVersi = eVersi.VERSI_SERVER Then
                strSQL = strSQL & "AND DATE(A.TGL)<='" & Me.dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            ElseIf cboTgl.SelectedIndex = 1 Then
                strSQL = strSQL & "AND DATE(A.TGL)<='" & Me.dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            End If
            strSQL = strSQL & vbCrLf
            strSQL = strSQL & "UNION ALL" & vbCrLf
            ' Unlike other branches, both POS sources subtract B.QTY even for TRACKING '4', with
            ' no B.TOTAL substitution.
            strSQL = strSQL & "SELECT '00' AS CABANG,A.TGL,'POS' AS MK,B.GD,B.QTY*-1 AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TPOS2A A INNER JOIN TPOS2B B ON A.INV=B.INV WHERE A.STATUS='BAYAR' AND B.TRACKING IN ('2','4')" & vbCrLf
            If sVersi = eVersi.VERSI_SERVER Then
                strSQL = strSQL & "AND DATE(A.TGL)<='" & Me.dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            ElseIf cboTgl.SelectedIndex = 1 Then
                strSQL = strSQL & "AND DATE(A.TGL)<='" & Me.dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            End If
            ' Service returns are subtracted only in VERSI_SERVICE and VERSI_STORE. The UNION ALL
            ' sits inside the Case, so other versions get neither the branch nor a dangling UNION.
            Select Case sVersi
                Case eVersi.VERSI_SERVICE, eVersi.VERSI_STORE
                    strSQL = strSQL & "UNION ALL" & vbCrLf
                    strSQL = strSQL & "SELECT A.CABANG,A.TGL,'MINUS' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL*-1 ELSE B.QTY*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TPENGEMBALIANSERVICEA A INNER JOIN TPENGEMBALIANSERVICEC B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
                    ' Inside this Case sVersi is SERVICE or STORE, so here the cut-off depends
                    ' only on cboTgl.
                    If sVersi = eVersi.VERSI_SERVER Then
                        strSQL = strSQL & "AND DATE(A.TGL)<='" & Me.dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
                    ElseIf cboTgl.SelectedIndex = 1 Then
                        strSQL = strSQL & "AND DATE(A.TGL)<='" & Me.dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
                    End If
            End Select
            strSQL = strSQL & vbCrLf
            strSQL = strSQL & "UNION ALL" & vbCrLf
            strSQL = strSQL & "SELECT A.CABANG,A.TGL,'RBELI' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL*-1 ELSE B.QTY*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TRETURBELI2A A INNER JOIN TRETURBELI2B B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            If sVersi = eVersi.VERSI_SERVER Then
                strSQL = strSQL & "AND DATE(A.TGL)<='" & Me.dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            ElseIf cboTgl.SelectedIndex = 1 Then
                strSQL = strSQL & "AND DATE(A.TGL)<='" & Me.dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            End If
            strSQL = strSQL & vbCrLf
            strSQL = strSQL & "UNION ALL" & vbCrLf
            strSQL = strSQL & "SELECT A.CABANG,A.TGL,'RJUAL' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,CASE WHEN B.TRACKING='4' THEN 0 ELSE B.QTY END AS QTY_HPP,B.TOTAL AS JUMLAH FROM TRETURJUAL2A A INNER JOIN TRETURJUAL2B B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            If sVersi = eVersi.VERSI_SERVER Then
                strSQL = strSQL & "AND DATE(A.TGL)<='" & Me.dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            ElseIf cboTgl.SelectedIndex = 1 Then
                strSQL = strSQL & "AND DATE(A.TGL)<='" & Me.dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            End If
            strSQL = strSQL & vbCrLf
            strSQL = strSQL & "UNION ALL" & vbCrLf
            ' Raises quantity while adding 0 to QTY_HPP and JUMLAH, so stock grows without
            ' changing the average cost.
            strSQL = strSQL & "SELECT '' AS CABANG,A.TGL,'TERIMA' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TTERIMARETUR2A A INNER JOIN TTERIMARETUR2C B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            If sVersi = eVersi.VERSI_SERVER Then
                strSQL = strSQL & "AND DATE(A.TGL)<='" & Me.dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            ElseIf cboTgl.SelectedIndex = 1 Then
                strSQL = strSQL & "AND DATE(A.TGL)<='" & Me.dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            End If
            strSQL = strSQL & vbCrLf
            strSQL = strSQL & "UNION ALL" & vbCrLf
            ' Labelled 'TERIMA' but subtracts. The outer query ignores MK, CABANG and TGL, so only
            ' the sign affects the totals.
            strSQL = strSQL & "SELECT '' AS CABANG,A.TGL,'TERIMA' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL*-1 ELSE B.QTY*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TGANTIRETUR2A A INNER JOIN TGANTIRETUR2C B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            If sVersi = eVersi.VERSI_SERVER Then
                strSQL = strSQL & "AND DATE(A.TGL)<='" & Me.dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            ElseIf cboTgl.SelectedIndex = 1 Then
                strSQL = strSQL & "AND DATE(A.TGL)<='" & Me.dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            End If
            strSQL = strSQL & vbCrLf
            strSQL = strSQL & ") T2" & vbCrLf
            ' Rows for the same item whose NAMA text differs between source tables stay on
            ' separate lines, because NAMA is part of the grouping.
            strSQL = strSQL & "GROUP BY T2.KLP,T2.KODE,T2.NAMA,T2.GD,T2.TRACKING" & vbCrLf
            strSQL = strSQL & ") T1" & vbCrLf
            ' The inner join drops netted movements whose KLP and KODE have no MBARANG row.
            strSQL = strSQL & "INNER JOIN MBARANG ON T1.KLP=MBARANG.KLP AND T1.KODE=MBARANG.KODE" & vbCrLf
            ' Provides a WHERE clause that each optional filter below can extend with a leading
            ' AND.
            strSQL = strSQL & "WHERE 1=1 " & vbCrLf
            If txtPN_d.Text <> "" Then
                ' A % in txtPN_d switches to a LIKE pattern and ignores txtPN_s. Otherwise the
                ' range txtPN_d to txtPN_s is inclusive, or txtPN_d alone when txtPN_s is empty.
                If txtPN_d.Text.Contains("%") = True Then
                    strSQL = strSQL & "AND MBARANG.PN LIKE '" & MySqlHelper.EscapeString(txtPN_d.Text) & "' " & vbCrLf
                Else
                    strSQL = strSQL & "AND MBARANG.PN BETWEEN '" & MySqlHelper.EscapeString(txtPN_d.Text) & "' AND '" & MySqlHelper.EscapeString(If(txtPN_s.Text = "", txtPN_d.Text, txtPN_s.Text)) & "' " & vbCrLf
                End If
            Else
                ' The item filter is used only when no PN is given. It matches group and code
                ' together, so txtKlpBarang must hold the item's own group.
                If txtKodeBarang.Text <> "" Then
                    strSQL = strSQL & "AND T1.KLP='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "' AND T1.KODE='" & MySqlHelper.EscapeString(txtKodeBarang.Text) & "' " & vbCrLf
                Else
                    If txtKlpBarang.Text <> "" Then
                        ' Widens the group filter to every group whose INISIAL starts with the
                        ' chosen group's INISIAL; an INISIAL of "AB" also takes groups with "ABC"
                        ' or "AB1". When the lookup returns no rows, no group condition is added
                        ' and every group passes.
                        Dim sInisial As String = GetFieldValue("MKLPBARANG", "KODE='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                        Dim DS As New DataSet
                        DS = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & MySqlHelper.EscapeString(sInisial) & "%'")
                        If DS.Tables("MKLPBARANG").Rows.Count > 0 Then
                            strSQL = strSQL & " AND T1.KLP IN ( "
                            For i As Integer = 0 To DS.Tables("MKLPBARANG").Rows.Count - 1
                                strSQL = strSQL & "'" & DS.Tables("MKLPBARANG").Rows(i)("KODE") & "'"
                                ' Adds a comma after every code except the last, giving a list
                                ' such as 'G1','G2'.
                                If i <> DS.Tables("MKLPBARANG").Rows.Count - 1 Then strSQL = strSQL & ","
                            Next
                            strSQL = strSQL & ")"
                        End If
                    End If
                End If
            End If
            ' A from-warehouse alone matches that warehouse exactly, and from plus to gives an
            ' inclusive BETWEEN. A to-warehouse alone adds no warehouse filter.
            If txtGD_d.Text <> "" And txtGD_s.Text = "" Then
                strSQL = strSQL & "AND T1.GD='" & MySqlHelper.EscapeString(txtGD_d.Text) & "' " & vbCrLf
            End If
            If txtGD_d.Text <> "" And txtGD_s.Text <> "" Then
                strSQL = strSQL & "AND T1.GD BETWEEN '" & MySqlHelper.EscapeString(txtGD_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtGD_s.Text) & "' " & vbCrLf
            End If

            ' The whole INSERT ... SELECT is sent as one statement.
            ExecuteSQL(strSQL)
        Catch ex As Exception
            ' Any exception, from the lookups or from the insert, is shown in a message box and
            ' not rethrown, so the caller continues as though the table had been filled.
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
