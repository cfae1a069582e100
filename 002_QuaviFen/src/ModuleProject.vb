Imports BELREVEX.CELLULAR
Imports DevExpress.Utils
Imports DevExpress.XtraEditors

Partial Module ModuleProject
    Public AttributToko As AttributPerusahaan
    Private bValidTransaction As Boolean = True

    ''' <summary>
    ''' Checks the customer's open receivables in branch sToko plus dTOTAL against
    ''' MPELANGGAN.KREDIT_LIMIT. Over the limit, it asks for authorization or warns.
    ''' </summary>
    Function BatasKreditPelanggan(ByVal sKODE As String, ByVal dTOTAL As Double) As Boolean
        Try
            ' Backslashes are doubled because MySQL treats them as escapes in string literals, and
            ' quotes are doubled so the code stays inside its literal.
            Dim sKodeSql As String = Replace(Replace(sKODE, "\", "\\"), "'", "''")
            Dim sTokoSql As String = Replace(Replace(sToko, "\", "\\"), "'", "''")
            Dim snKodeSql As String = Replace(Replace(sKODE, "\", "\\"), "'", "''")

            Dim dKreditLimit As Double = 0

            dKreditLimit = GetFieldValue("MPELANGGAN", "KODE='" & sKodeSql & "'", "KREDIT_LIMIT", "")

            ' A zero limit means no limit is set, so the customer check is skipped and passes.
            If dKreditLimit = 0 Then Return True

            ' Per-invoice balance is (NETTO - DISC) - BAYAR + BIAYA. For example, (1,000 - 50) -
            ' 600 + 10 = 360. Only rows with a positive balance are kept.
            sSQL = "SELECT TBA.NO_FAKTUR,TBA.REF,TBA.TGL,TBA.JTGL,(TBA.NETTO-TBA.DISC)-TBA.BAYAR + TBA.BIAYA AS SALDO FROM (" & vbCrLf
            ' The LEFT JOIN keeps invoices with no receipt lines, and IFNULL makes their sums 0
            ' instead of NULL. Otherwise the balance would be NULL and the row would drop out.
            sSQL = sSQL & "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO,SUM(IFNULL(B.DISC,0)) AS DISC,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.BIAYA,0)) AS BIAYA FROM TJUALA A LEFT JOIN TPENERIMAANB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE A.CABANG='" & sTokoSql & "' AND A.PELANGGAN='" & sKodeSql & "'" & vbCrLf
            sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' In a UNION the outer column names come from the first SELECT, so opening-balance
            ' SALDO is read as NETTO in TBA.
            sSQL = sSQL & "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.SALDO,SUM(IFNULL(B.DISC,0)) AS DISC,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.BIAYA,0)) AS BIAYA FROM TPIUTANGDAGANGAWAL A LEFT JOIN TPENERIMAANB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE A.CABANG='" & sTokoSql & "' AND A.PELANGGAN='" & sKodeSql & "'" & vbCrLf
            sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.SALDO" & vbCrLf
            sSQL = sSQL & ") TBA WHERE ((TBA.NETTO-TBA.DISC)-TBA.BAYAR + TBA.BIAYA) > 0 " & vbCrLf

            Dim dsBayar As New DataSet
            dsBayar = GetDataSet("BAYAR", sSQL)

            Dim dSaldoPiutang As Double = 0

            For Each drBayar As DataRow In dsBayar.Tables("BAYAR").Rows
                dSaldoPiutang += CDbl(drBayar.Item("SALDO"))
            Next

            ' Return balance is NETTO minus the credit-note amount DK applied to it. For example,
            ' 800 - 300 = 500 still to be offset.
            sSQL = "SELECT TBA.NO_FAKTUR,TBA.REF,TBA.TGL,TBA.JTGL,(TBA.NETTO-TBA.DK) AS SALDO FROM (" & vbCrLf
            sSQL = sSQL & "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO,SUM(IFNULL(B.DK,0)) AS DK FROM TRETURJUALA A LEFT JOIN TNOTAKREDITB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE A.CABANG='" & sTokoSql & "' AND A.PELANGGAN='" & snKodeSql & "'" & vbCrLf
            sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' Refund notes have no due date, so their own date fills JTGL to match the column
            ' shape of the first SELECT.
            sSQL = sSQL & "SELECT A.NO_NOTA AS NO_FAKTUR,A.REF,A.TGL,A.TGL AS JTGL,R.TOTAL AS NETTO,SUM(IFNULL(B.DK,0)) AS DK FROM TREFUNDJUALA A INNER JOIN (SELECT NO_NOTA,SUM(TOTAL) AS TOTAL FROM TREFUNDJUALB GROUP BY NO_NOTA) R ON A.NO_NOTA=R.NO_NOTA LEFT JOIN TNOTAKREDITB B ON A.NO_NOTA=B.NO_FAKTUR WHERE A.CABANG='" & sTokoSql & "' AND A.PELANGGAN='" & snKodeSql & "'" & vbCrLf
            sSQL = sSQL & "GROUP BY A.NO_NOTA,A.REF,A.TGL,R.TOTAL" & vbCrLf
            sSQL = sSQL & ") TBA WHERE (TBA.NETTO-TBA.DK) > 0 " & vbCrLf

            Dim dsRetur As New DataSet
            dsRetur = GetDataSet("RETUR", sSQL)

            Dim dSaldoRetur As Double = 0

            For Each drRetur As DataRow In dsRetur.Tables("RETUR").Rows
                dSaldoRetur += CDbl(drRetur.Item("SALDO"))
            Next

            ' Projected balance is open invoices minus open returns plus this transaction. For
            ' example, 5,000 - 1,000 + 2,000 = 6,000; against a limit of 5,500 that is 500 over.
            ' The check is strict, so a total exactly equal to the limit passes.
            Dim dPiutangAkhir As Double = (dSaldoPiutang - dSaldoRetur) + dTOTAL

            If dKreditLimit < dPiutangAkhir Then
                ' The array bound is 2, so there are three flags. A blank MSYSTEM setting leaves
                ' its flag False, so an empty user level never matches an unset setting. The
                ' comparison ignores case.
                Dim bAuthorize(2) As Boolean

                If GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper <> "" Then
                    bAuthorize(0) = iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper
                End If
                If GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper <> "" Then
                    bAuthorize(1) = iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper
                End If
                If GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper <> "" Then
                    bAuthorize(2) = iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper
                End If

                If Not bAuthorize(0) And Not bAuthorize(1) And Not bAuthorize(2) Then
                    ' A True bAuthorized carried from an earlier authorization lets this check
                    ' pass, and it is reset to False so it covers only one check.
                    If Not bAuthorized Then
                        ' sSQL is reused for the message text, so the last query is overwritten
                        ' here.
                        sSQL = "PELANGGAN " & GetFieldValue("MPELANGGAN", "KODE='" & sKodeSql & "'", "NAMA", "") & " SUDAH MELEBIHI BATAS LIMIT YG DI TENTUKAN" & vbCrLf
                        ' For example, "#,##0.00" shows 1234567.5 as 1,234,567.50, using the
                        ' current culture's separators.
                        sSQL = sSQL & "KREDIT LIMIT " & vbTab & vbTab & "     " & vbTab & ": " & Format(dKreditLimit, "#,##0.00") & vbCrLf
                        sSQL = sSQL & "PIUTANG YG BELUM DI BAYAR " & vbTab & ": " & Format(dPiutangAkhir, "#,##0.00") & vbCrLf
                        sSQL = sSQL & "-----------------------------------------------------------------" & vbCrLf
                        sSQL = sSQL & "OVER LIMIT " & vbTab & vbTab & "         " & vbTab & ": " & Format(dPiutangAkhir - dKreditLimit, "#,##0.00") & vbCrLf
                        sSQL = sSQL & "APAKAH AKAN DI BERIKAN PIUTANG KEMBALI?"

                        frmAuthorized.lblInfo.Text = sSQL
                        frmAuthorized.ShowDialog()
                        ' The result is whatever bAuthorized holds after the dialog closes.
                        Return bAuthorized
                    Else
                        bAuthorized = False
                        Return True
                    End If
                Else
                    ' Users at an authorized level only get a warning, and the customer
                    ' transaction goes on.
                    sSQL = "PELANGGAN " & GetFieldValue("MPELANGGAN", "KODE='" & sKodeSql & "'", "NAMA", "") & " SUDAH MELEBIHI BATAS LIMIT YG DI TENTUKAN" & vbCrLf
                    sSQL = sSQL & "KREDIT LIMIT " & vbTab & vbTab & "     " & vbTab & ": " & Format(dKreditLimit, "#,##0.00") & vbCrLf
                    sSQL = sSQL & "PIUTANG YG BELUM DI BAYAR " & vbTab & ": " & Format(dPiutangAkhir, "#,##0.00") & vbCrLf
                    sSQL = sSQL & "-----------------------------------------------------------------" & vbCrLf
                    sSQL = sSQL & "OVER LIMIT " & vbTab & vbTab & "         " & vbTab & ": " & Format(dPiutangAkhir - dKreditLimit, "#,##0.00") & vbCrLf
                    sSQL = sSQL & "APAKAH AKAN DI BERIKAN PIUTANG KEMBALI?"

                    MsgBox(sSQL)

                    bAuthorized = False
                    Return True
                End If

            Else
                Return True
            End If

        Catch ex As Exception
            ' On any error the message is shown and the function returns the default False.
            MsgBox(ex.Message)

        End Try
    End Function
    ''' <summary>
    ''' Supplier counterpart of BatasKreditPelanggan. It uses purchases, opening payables, purchase
    ''' returns, refunds and debit notes.
    ''' </summary>
    Function BatasKreditSupplier(ByVal sKODE As String, ByVal dTOTAL As Double) As Boolean
        Try
            Dim sKodeSql As String = Replace(Replace(sKODE, "\", "\\"), "'", "''")
            Dim sTokoSql As String = Replace(Replace(sToko, "\", "\\"), "'", "''")

            Dim dKreditLimit As Double = 0

            dKreditLimit = GetFieldValue("MSUPPLIER", "KODE='" & sKodeSql & "'", "KREDIT_LIMIT", "")

            ' A zero limit skips the supplier check, and the function returns False.
            If dKreditLimit = 0 Then Return False

            sSQL = "SELECT TBA.NO_FAKTUR,TBA.REF,TBA.TGL,TBA.JTGL,(TBA.NETTO-TBA.DISC)-TBA.BAYAR + TBA.BIAYA AS SALDO FROM (" & vbCrLf
            sSQL = sSQL & "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO,SUM(IFNULL(B.DISC,0)) AS DISC,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.BIAYA,0)) AS BIAYA FROM TBELIA A LEFT JOIN TPEMBAYARANB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE A.CABANG='" & sTokoSql & "' AND A.SUPP='" & sKodeSql & "'" & vbCrLf
            sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.SALDO,SUM(IFNULL(B.DISC,0)) AS DISC,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.BIAYA,0)) AS BIAYA FROM THUTANGDAGANGAWAL A LEFT JOIN TPEMBAYARANB B ON A.NO_FAKTUR=B.NO_FAKTUR AND A.SUPP=B.SUPP WHERE A.CABANG='" & sTokoSql & "' AND A.SUPP='" & sKodeSql & "'" & vbCrLf
            sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.SALDO" & vbCrLf
            sSQL = sSQL & ") TBA WHERE ((TBA.NETTO-TBA.DISC)-TBA.BAYAR + TBA.BIAYA) > 0 " & vbCrLf

            Dim dsBayar As New DataSet
            dsBayar = GetDataSet("BAYAR", sSQL)

            Dim dSaldoHutang As Double = 0

            For Each drBayar As DataRow In dsBayar.Tables("BAYAR").Rows
                dSaldoHutang += CDbl(drBayar.Item("SALDO"))
            Next

            sSQL = "SELECT TBA.NO_FAKTUR,TBA.REF,TBA.TGL,TBA.JTGL,(TBA.NETTO-TBA.DK) AS SALDO FROM (" & vbCrLf
            sSQL = sSQL & "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO,SUM(IFNULL(B.DK,0)) AS DK FROM TRETURBELIA A LEFT JOIN TNOTADEBETB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE A.CABANG='" & sTokoSql & "' AND A.SUPP='" & sKodeSql & "'" & vbCrLf
            sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A.NO_NOTA AS NO_FAKTUR,A.REF,A.TGL,A.TGL AS JTGL,R.TOTAL AS NETTO,SUM(IFNULL(B.DK,0)) AS DK FROM TREFUNDBELIA A INNER JOIN (SELECT NO_NOTA,SUM(TOTAL) AS TOTAL FROM TREFUNDBELIB GROUP BY NO_NOTA) R ON A.NO_NOTA=R.NO_NOTA LEFT JOIN TNOTADEBETB B ON A.NO_NOTA=B.NO_FAKTUR WHERE A.CABANG='" & sTokoSql & "' AND A.SUPP='" & sKodeSql & "'" & vbCrLf
            sSQL = sSQL & "GROUP BY A.NO_NOTA,A.REF,A.TGL,R.TOTAL" & vbCrLf
            sSQL = sSQL & ") TBA WHERE (TBA.NETTO-TBA.DK) > 0 " & vbCrLf

            Dim dsRetur As New DataSet
            dsRetur = GetDataSet("RETUR", sSQL)

            Dim dSaldoRetur As Double = 0

            For Each drRetur As DataRow In dsRetur.Tables("RETUR").Rows
                dSaldoRetur += CDbl(drRetur.Item("SALDO"))
            Next

            Dim dPiutangAkhir As Double = (dSaldoHutang - dSaldoRetur) + dTOTAL

            If dKreditLimit < dPiutangAkhir Then
                Dim bAuthorize(2) As Boolean

                If GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper <> "" Then
                    bAuthorize(0) = iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper
                End If
                If GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper <> "" Then
                    bAuthorize(1) = iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper
                End If
                If GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper <> "" Then
                    bAuthorize(2) = iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper
                End If

                If Not bAuthorize(0) And Not bAuthorize(1) And Not bAuthorize(2) Then
                    If Not bAuthorized Then
                        sSQL = "SUPPLIER " & GetFieldValue("MSUPPLIER", "KODE='" & sKodeSql & "'", "NAMA", "") & " SUDAH MELEBIHI BATAS LIMIT YG DI TENTUKAN" & vbCrLf
                        sSQL = sSQL & "KREDIT LIMIT " & vbTab & vbTab & "     " & vbTab & ": " & Format(dKreditLimit, "#,##0.00") & vbCrLf
                        sSQL = sSQL & "HUTANG YG BELUM DI BAYAR  " & vbTab & ": " & Format(dPiutangAkhir, "#,##0.00") & vbCrLf
                        sSQL = sSQL & "-----------------------------------------------------------------" & vbCrLf
                        sSQL = sSQL & "OVER LIMIT " & vbTab & vbTab & "         " & vbTab & ": " & Format(dPiutangAkhir - dKreditLimit, "#,##0.00") & vbCrLf
                        sSQL = sSQL & "APAKAH TRANSAKSI AKAN DI LANJUTKAN?"

                        frmAuthorized.lblInfo.Text = sSQL
                        frmAuthorized.ShowDialog()

                        ' Callers reject the line on True, so only a granted authorization lets it pass.
                        Return Not bAuthorized

                    Else
                        ' A carried authorization lets this check pass once and is used up.
                        bAuthorized = False
                        Return False
                    End If
                Else
                    ' Users at an authorized level only see the warning.
                    sSQL = "SUPPLIER " & GetFieldValue("MSUPPLIER", "KODE='" & sKodeSql & "'", "NAMA", "") & " SUDAH MELEBIHI BATAS LIMIT YG DI TENTUKAN" & vbCrLf
                    sSQL = sSQL & "KREDIT LIMIT " & vbTab & vbTab & "     " & vbTab & ": " & Format(dKreditLimit, "#,##0.00") & vbCrLf
                    sSQL = sSQL & "HUTANG YG BELUM DI BAYAR  " & vbTab & ": " & Format(dPiutangAkhir, "#,##0.00") & vbCrLf
                    sSQL = sSQL & "-----------------------------------------------------------------" & vbCrLf
                    sSQL = sSQL & "OVER LIMIT " & vbTab & vbTab & "         " & vbTab & ": " & Format(dPiutangAkhir - dKreditLimit, "#,##0.00") & vbCrLf
                    sSQL = sSQL & "APAKAH TRANSAKSI AKAN DI LANJUTKAN?"

                    MsgBox(sSQL)
                    bAuthorized = False
                    Return False
                End If

            Else
                Return False
            End If


        Catch ex As Exception
            ' On any error the message is shown and the function returns the default False.
            MsgBox(ex.Message)

        End Try
    End Function
End Module
