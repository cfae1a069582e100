' Recomputes a customer's receivable or a supplier's payable balance from every ledger table that
' can move it, then writes that balance and the remaining credit allowance (limit minus balance)
' back to the master row. It also loads the header details used on printed documents (name,
' address, phone, fax, city, tax number) into the shared AttributToko. The two balance routines
' build their query in the shared module variable sSQL, and the global sVersi decides whether
' service-document tables join the union. Balance errors are shown in a message box and never
' reach the caller, and no update is written when a step before the UPDATE fails.
Imports System.Drawing.Printing
Imports BELREVEX.CELLULAR
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports MySql.Data.MySqlClient
Partial Module ModuleProject
    ''' <summary>
    ''' Builds one aggregate query over a UNION ALL of source rows, where balance = AWAL + DEBET -
    ''' KREDIT - DISC. Example: opening 100, sale 500, payment 200 with discount 10 gives 100 + 500
    ''' - 200 - 10 = 390; with a credit limit of 1000, BATAS_KREDIT becomes 1000 - 390 = 610.
    ''' </summary>
    Public Sub UpdateBatasKreditPelanggan(ByVal sKODE As String)
        ' The code is escaped once and then reused in every WHERE clause and in the final UPDATE,
        ' so each later concatenation relies on this step.
        sKODE = MySqlHelper.EscapeString(If(sKODE, ""))
        Try
            ' An aggregate with no GROUP BY returns one row, and IFNULL turns the NULL sum of an
            ' empty union into 0.
            sSQL = "SELECT IFNULL(SUM(T2.AWAL)+SUM(T2.DEBET)-SUM(T2.KREDIT)-SUM(T2.DISC),0) AS SALDO FROM(" & vbCrLf
            ' Only the four amount columns feed the outer sum; the bill number, dates, voucher and
            ' name lookup do not change the balance.
            sSQL += "SELECT T1.CABANG,T1.NO_FAKTUR AS BUKTI,T1.REF,T1.TGL,T1.JTGL,T1.PELANGGAN AS RELASI,T1.VOUCHER,(SELECT NAMA FROM MPELANGGAN WHERE KODE=T1.PELANGGAN) AS NAMA,T1.AWAL,T1.DEBET,T1.KREDIT,T1.DISC FROM (" & vbCrLf
            sSQL = sSQL + "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,A.SALDO AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC FROM TPIUTANGDAGANGAWAL A WHERE A.PELANGGAN='" & sKODE & "' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' Payments reduce the balance through KREDIT and DISC; the join to the header keeps
            ' only payment lines whose voucher header exists.
            sSQL = sSQL + "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM TPIUTANGDAGANGAWAL A INNER JOIN TPENERIMAANB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TPENERIMAANA D ON C.VOUCHER=D.VOUCHER WHERE A.PELANGGAN='" & sKODE & "' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' Sales invoices add their net amount as a debit.
            sSQL = sSQL + "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,0 AS AWAL,A.NETTO AS DEBET,0 AS KREDIT,0 AS DISC FROM TJUALA A WHERE A.PELANGGAN='" & sKODE & "' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL = sSQL + "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM TJUALA A INNER JOIN TPENERIMAANB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TPENERIMAANA D ON C.VOUCHER=D.VOUCHER WHERE A.PELANGGAN='" & sKODE & "' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' Sales returns lower the balance by their net amount.
            sSQL = sSQL + "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,0 AS AWAL,0 AS DEBET,A.NETTO AS KREDIT,0 AS DISC FROM TRETURJUALA A WHERE A.PELANGGAN='" & sKODE & "' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' Credit notes settled against a return are added back as a debit, offsetting the
            ' return's credit.
            sSQL = sSQL + "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,C.DK AS DEBET,0 AS KREDIT,0 AS DISC FROM TRETURJUALA A INNER JOIN TNOTAKREDITB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TNOTAKREDITA D ON C.VOUCHER=D.VOUCHER WHERE A.PELANGGAN='" & sKODE & "' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' Refunds total their detail lines per note, and the note date also stands in as the
            ' due date.
            sSQL = sSQL + "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.NO_NOTA,A.REF,'' AS VOUCHER,0 AS AWAL,0 AS DEBET, SUM(B.TOTAL) AS KREDIT,0 AS DISC FROM TREFUNDJUALA A INNER JOIN TREFUNDJUALB B ON A.NO_NOTA=B.NO_NOTA WHERE A.PELANGGAN='" & sKODE & "' " & vbCrLf
            ' Needed because of the SUM in this branch; the grouping keeps one refund row per
            ' note.
            sSQL += "GROUP BY A.CABANG,A.TGL,A.NO_NOTA,A.REF,A.PELANGGAN" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' Refund notes are matched to credit-note lines through NO_NOTA = NO_FAKTUR.
            sSQL = sSQL + "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.NO_NOTA,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,C.DK AS DEBET,0 AS KREDIT,0 AS DISC FROM TREFUNDJUALA A INNER JOIN TNOTAKREDITB C ON A.NO_NOTA=C.NO_FAKTUR INNER JOIN TNOTAKREDITA D ON C.VOUCHER=D.VOUCHER WHERE A.PELANGGAN='" & sKODE & "' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL = sSQL + "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,0 AS AWAL,A.NETTO AS DEBET,0 AS KREDIT,0 AS DISC FROM TGANTIRETURA A WHERE A.PELANGGAN='" & sKODE & "' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL = sSQL + "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM TGANTIRETURA A INNER JOIN TPENERIMAANB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TPENERIMAANA D ON C.VOUCHER=D.VOUCHER WHERE A.PELANGGAN='" & sKODE & "' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' Only POS sales with STATUS 'BAYAR' count, and only the unpaid part TOTAL_HARGA -
            ' TOTAL_BAYAR; these rows carry no branch.
            sSQL = sSQL + "SELECT DISTINCT '' AS CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.INV AS NO_FAKTUR,'' AS REF,'' AS VOUCHER,0 AS AWAL,(TOTAL_HARGA-TOTAL_BAYAR) AS DEBET,0 AS KREDIT,0 AS DISC FROM TPOSA A WHERE A.PELANGGAN='" & sKODE & "'  AND A.STATUS='BAYAR' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' Payments are linked to POS sales through the invoice number INV.
            sSQL = sSQL + "SELECT DISTINCT '' AS CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.INV AS NO_FAKTUR,'' AS REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM TPOSA A INNER JOIN TPENERIMAANB C ON A.INV=C.NO_FAKTUR INNER JOIN TPENERIMAANA D ON C.VOUCHER=D.VOUCHER WHERE A.PELANGGAN='" & sKODE & "'  AND A.STATUS='BAYAR' " & vbCrLf
            ' Only the service editions append the service tables; with any other sVersi the union
            ' ends after the POS branches.
            Select Case sVersi
                Case eVersi.eSERVICE, eVersi.eSERVICEDistributor
                    sSQL += "UNION ALL" & vbCrLf
                    ' Service note deductions lower the balance by NILAI_SR.
                    sSQL = sSQL + "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,'' AS REF,'' AS VOUCHER,0 AS AWAL,0 AS DEBET,A.NILAI_SR AS KREDIT,0 AS DISC FROM TPOTONGNOTASERVICE A WHERE A.PELANGGAN='" & sKODE & "'  " & vbCrLf
                    sSQL += "UNION ALL" & vbCrLf
                    sSQL = sSQL + "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,'' AS REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,C.DK AS DEBET,0 AS KREDIT,0 AS DISC FROM TPOTONGNOTASERVICE A INNER JOIN TNOTAKREDITB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TNOTAKREDITA D ON C.VOUCHER=D.VOUCHER WHERE A.PELANGGAN='" & sKODE & "'  " & vbCrLf
                    sSQL += "UNION ALL" & vbCrLf
                    ' Service return documents add their net amount as a debit, and the next
                    ' branch subtracts payments made against them.
                    sSQL = sSQL + "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,0 AS AWAL,(A.NETTO) AS DEBET,0 AS KREDIT,0 AS DISC FROM TPENGEMBALIANSERVICEA A WHERE A.PELANGGAN='" & sKODE & "'  " & vbCrLf
                    sSQL += "UNION ALL" & vbCrLf
                    sSQL = sSQL + "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM TPENGEMBALIANSERVICEA A INNER JOIN TPENERIMAANB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TPENERIMAANA D ON C.VOUCHER=D.VOUCHER WHERE A.PELANGGAN='" & sKODE & "'  " & vbCrLf
            End Select
            ' MySQL requires an alias on every derived table, so both closing aliases must stay.
            sSQL += ") T1 " & vbCrLf
            sSQL += ") T2 " & vbCrLf
            Dim LDS As New DataSet
            ' The DataTable is named "SALDO", and the lookups below read it by that name.
            LDS = GetDataSet("SALDO", sSQL)
            Dim dBtsLimit As Double = 0

            If LDS.Tables("SALDO").Rows.Count > 0 Then
                ' A missing limit is read as 0 through IFNULL, so a customer with no limit and a
                ' balance of 390 gets BATAS_KREDIT -390.
                dBtsLimit = CDbl(GetFieldValue("MPELANGGAN", "KODE='" & sKODE & "'", "IFNULL(KREDIT_LIMIT,0)", "")) - CDbl(LDS.Tables("SALDO").Rows(0)("SALDO"))
            Else
                dBtsLimit = CDbl(GetFieldValue("MPELANGGAN", "KODE='" & sKODE & "'", "IFNULL(KREDIT_LIMIT,0)", ""))
            End If
            ' InvariantCulture keeps a dot as the decimal separator whatever the machine's
            ' culture, so the numbers stay valid SQL literals.
            ExecuteSQL("UPDATE MPELANGGAN SET SALDO_PIUTANG=" & CDbl(LDS.Tables("SALDO").Rows(0)("SALDO")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",BATAS_KREDIT=" & dBtsLimit.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE KODE='" & sKODE & "'")

        Catch ex As Exception
            ' The error is shown to the user and then dropped, so callers cannot tell that the
            ' balance was not updated.
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Mirrors the customer routine for payables: the same AWAL + DEBET - KREDIT - DISC formula,
    ''' but over purchase-side tables, and the result goes to MSUPPLIER.SALDO_HUTANG.
    ''' </summary>
    Public Sub UpdateBatasKreditSupplier(ByVal sKODE As String)
        sKODE = MySqlHelper.EscapeString(If(sKODE, ""))
        Try
            sSQL = "SELECT IFNULL(SUM(T2.AWAL)+SUM(T2.DEBET)-SUM(T2.KREDIT)-SUM(T2.DISC),0) AS SALDO FROM(" & vbCrLf
            sSQL += "SELECT T1.CABANG,T1.NO_FAKTUR AS BUKTI,T1.REF,T1.TGL,T1.JTGL,T1.SUPP AS RELASI,T1.VOUCHER,'' AS NAMA,T1.AWAL,T1.DEBET,T1.KREDIT,T1.DISC AS DISC FROM (" & vbCrLf
            sSQL = sSQL + "SELECT DISTINCT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,A.SALDO AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC FROM THUTANGDAGANGAWAL A WHERE A.SUPP='" & sKODE & "' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' Payments are matched on both invoice number and supplier, so equal invoice numbers
            ' from different suppliers do not mix.
            sSQL = sSQL + "SELECT DISTINCT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM THUTANGDAGANGAWAL A INNER JOIN TPEMBAYARANB C ON A.NO_FAKTUR=C.NO_FAKTUR AND A.SUPP=C.SUPP INNER JOIN TPEMBAYARANA D ON C.VOUCHER=D.VOUCHER WHERE A.SUPP='" & sKODE & "'" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' Purchase invoices add their net amount as a debit, counted only for the main
            ' supplier SUPP.
            sSQL = sSQL + "SELECT DISTINCT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,0 AS AWAL,A.NETTO AS DEBET,0 AS KREDIT,0 AS DISC FROM TBELIA A WHERE A.SUPP='" & sKODE & "' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL = sSQL + "SELECT DISTINCT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM TBELIA A INNER JOIN TPEMBAYARANB C ON A.NO_FAKTUR=C.NO_FAKTUR AND A.SUPP=C.SUPP INNER JOIN TPEMBAYARANA D ON C.VOUCHER=D.VOUCHER WHERE A.SUPP='" & sKODE & "' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' Payments recorded against a purchase under the second supplier SUPP2 reduce that
            ' supplier's balance, with SUPP2 renamed SUPP to fit the union's columns.
            sSQL = sSQL + "SELECT DISTINCT A.CABANG,A.SUPP2 AS SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM TBELIA A INNER JOIN TPEMBAYARANB C ON A.NO_FAKTUR=C.NO_FAKTUR AND A.SUPP2=C.SUPP INNER JOIN TPEMBAYARANA D ON C.VOUCHER=D.VOUCHER WHERE A.SUPP2='" & sKODE & "' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' Purchase returns lower the balance; the next branch adds back debit notes settled
            ' against them.
            sSQL = sSQL + "SELECT DISTINCT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,0 AS AWAL,0 AS DEBET,A.NETTO AS KREDIT,0 AS DISC FROM TRETURBELIA A WHERE A.SUPP='" & sKODE & "' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL = sSQL + "SELECT DISTINCT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,C.DK AS DEBET,0 AS KREDIT,0 AS DISC FROM TRETURBELIA A INNER JOIN TNOTADEBETB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TNOTADEBETA D ON C.VOUCHER=D.VOUCHER WHERE A.SUPP='" & sKODE & "' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' Purchase refunds total their detail lines per note and need the GROUP BY below
            ' because of the SUM.
            sSQL = sSQL + "SELECT DISTINCT A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_NOTA,A.REF,'' AS VOUCHER,0 AS AWAL,0 AS DEBET, SUM(B.TOTAL) AS KREDIT,0 AS DISC FROM TREFUNDBELIA A INNER JOIN TREFUNDBELIB B ON A.NO_NOTA=B.NO_NOTA WHERE A.SUPP='" & sKODE & "' " & vbCrLf
            sSQL += "GROUP BY A.CABANG,A.TGL,A.NO_NOTA,A.REF,A.SUPP" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL = sSQL + "SELECT DISTINCT A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_NOTA,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,C.DK AS DEBET,0 AS KREDIT,0 AS DISC FROM TREFUNDBELIA A INNER JOIN TNOTADEBETB C ON A.NO_NOTA=C.NO_FAKTUR INNER JOIN TNOTADEBETA D ON C.VOUCHER=D.VOUCHER WHERE A.SUPP='" & sKODE & "' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' Received-return documents add their net amount as a debit, and the next branch
            ' subtracts payments made against them.
            sSQL = sSQL + "SELECT DISTINCT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,0 AS AWAL,A.NETTO AS DEBET,0 AS KREDIT,0 AS DISC FROM TTERIMARETURA A WHERE A.SUPP='" & sKODE & "' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL = sSQL + "SELECT DISTINCT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM TTERIMARETURA A INNER JOIN TPEMBAYARANB C ON A.NO_FAKTUR=C.NO_FAKTUR AND A.SUPP=C.SUPP INNER JOIN TPEMBAYARANA D ON C.VOUCHER=D.VOUCHER WHERE A.SUPP='" & sKODE & "' " & vbCrLf
            ' Service editions also count service deductions (NILAI_PR, as credit) and the debit
            ' notes settled against them.
            Select Case sVersi
                Case eVersi.eSERVICE, eVersi.eSERVICEDistributor
                    sSQL += "UNION ALL" & vbCrLf
                    sSQL = sSQL + "SELECT DISTINCT A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,'' AS REF,'' AS VOUCHER,0 AS AWAL,0 AS DEBET,A.NILAI_PR AS KREDIT,0 AS DISC FROM TPOTONGNOTASERVICE2 A WHERE A.SUPP='" & sKODE & "' " & vbCrLf
                    sSQL += "UNION ALL" & vbCrLf
                    sSQL = sSQL + "SELECT DISTINCT A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,'' AS REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,C.DK AS DEBET,0 AS KREDIT,0 AS DISC FROM TPOTONGNOTASERVICE2 A INNER JOIN TNOTADEBETB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TNOTADEBETA D ON C.VOUCHER=D.VOUCHER WHERE A.SUPP='" & sKODE & "' " & vbCrLf
            End Select
            sSQL += ") T1 " & vbCrLf
            sSQL += ") T2 " & vbCrLf
            Dim LDS As New DataSet
            LDS = GetDataSet("SALDO", sSQL)
            Dim dBtsLimit As Double = 0
            If LDS.Tables("SALDO").Rows.Count > 0 Then
                ' Same limit-minus-balance rule as for customers; a missing KREDIT_LIMIT counts as
                ' 0.
                dBtsLimit = CDbl(GetFieldValue("MSUPPLIER", "KODE='" & sKODE & "'", "IFNULL(KREDIT_LIMIT,0)", "")) - CDbl(LDS.Tables("SALDO").Rows(0)("SALDO"))
            Else
                dBtsLimit = CDbl(GetFieldValue("MSUPPLIER", "KODE='" & sKODE & "'", "IFNULL(KREDIT_LIMIT,0)", ""))
            End If
            ' Writes the payable balance and the remaining allowance in invariant culture, in the
            ' same order as the customer routine.
            ExecuteSQL("UPDATE MSUPPLIER SET SALDO_HUTANG=" & CDbl(LDS.Tables("SALDO").Rows(0)("SALDO")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",BATAS_KREDIT=" & dBtsLimit.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE KODE='" & sKODE & "'")

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the shared AttributToko from one of three places. When MSYSTEM.AD5 is 0, it uses the
    ''' warehouse named in the local settings, or the company data if that warehouse is not found.
    ''' Otherwise it uses the company data for code "00", or the MCABANG row for the given branch
    ''' code.
    ''' </summary>
    Public Sub GetAttributToko(ByVal sKodeToko As String)
        ' IFNULL defaults AD5 to 1, so a NULL setting takes the branch-code path below.
        If CInt(GetFieldValue("MSYSTEM", "", "IFNULL(AD5,1)", "")) = 0 Then
            ' The settings key combines sID with the first command-line argument, so each
            ' configured instance can name its own warehouse under Setup/GD_TOKO.
            Dim sGudang As String = GetSetting(sID & CommandLineArgs(0), "Setup", "GD_TOKO", "")
            sGudang = MySqlHelper.EscapeString(If(sGudang, ""))
            ' The warehouse is checked for existence first; an empty or unknown setting falls
            ' through to the company data.
            If bValidFieldValue("MGUDANG", "KODE='" & sGudang & "'") Then
                ' Each field is a separate lookup on the same escaped warehouse code.
                AttributToko.sNama = GetFieldValue("MGUDANG", "KODE='" & sGudang & "'", "NAMA", "").ToString
                AttributToko.sAlamat1 = GetFieldValue("MGUDANG", "KODE='" & sGudang & "'", "AL1", "").ToString
                AttributToko.sAlamat2 = GetFieldValue("MGUDANG", "KODE='" & sGudang & "'", "AL2", "").ToString
                AttributToko.sTelp = GetFieldValue("MGUDANG", "KODE='" & sGudang & "'", "TELP", "").ToString
                AttributToko.sFax = GetFieldValue("MGUDANG", "KODE='" & sGudang & "'", "FAX", "").ToString
                AttributToko.sKota = GetFieldValue("MGUDANG", "KODE='" & sGudang & "'", "KOTA", "").ToString
                AttributToko.sNPWP = GetFieldValue("MGUDANG", "KODE='" & sGudang & "'", "NPWP", "").ToString
            Else
                ' Unlike the "00" branch path, this fallback also fills NPWP from MSYSTEM.
                With AttributToko
                    .sNama = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString
                    .sAlamat1 = GetFieldValue("MSYSTEM", "", "ALAMAT_PERUSAHAAN", "").ToString
                    .sAlamat2 = GetFieldValue("MSYSTEM", "", "ALAMAT_PERUSAHAAN2", "").ToString
                    .sTelp = GetFieldValue("MSYSTEM", "", "TELP_PERUSAHAAN", "").ToString
                    .sFax = GetFieldValue("MSYSTEM", "", "FAX_PERUSAHAAN", "").ToString
                    .sKota = GetFieldValue("MSYSTEM", "", "KOTA", "").ToString
                    .sNPWP = GetFieldValue("MSYSTEM", "", "NPWP", "").ToString
                End With
            End If
        Else
            ' In VB, Nothing also equals "", so a missing code is treated as the head-office code
            ' "00".
            If sKodeToko = "" Then sKodeToko = "00"
            With AttributToko
                If sKodeToko = "00" Then
                    .sNama = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString
                    .sAlamat1 = GetFieldValue("MSYSTEM", "", "ALAMAT_PERUSAHAAN", "").ToString
                    .sAlamat2 = GetFieldValue("MSYSTEM", "", "ALAMAT_PERUSAHAAN2", "").ToString
                    .sTelp = GetFieldValue("MSYSTEM", "", "TELP_PERUSAHAAN", "").ToString
                    .sFax = GetFieldValue("MSYSTEM", "", "FAX_PERUSAHAAN", "").ToString
                    .sKota = GetFieldValue("MSYSTEM", "", "KOTA", "").ToString
                    ' The tax number is cleared on purpose in this path, even though MSYSTEM holds
                    ' an NPWP that the warehouse fallback reads.
                    .sNPWP = ""
                Else
                    ' The branch code is escaped here because, unlike the other inputs, it was not
                    ' escaped on entry.
                    sSQL = "SELECT * FROM MCABANG WHERE KODE='" & MySqlHelper.EscapeString(sKodeToko) & "'"
                    Dim LDs As New DataSet
                    LDs = GetDataSet("MCABANG", sSQL)
                    If LDs.Tables("MCABANG").Rows.Count > 0 Then
                        .sNama = LDs.Tables("MCABANG").Rows(0)("NAMA").ToString
                        .sAlamat1 = LDs.Tables("MCABANG").Rows(0)("AL1").ToString
                        .sAlamat2 = LDs.Tables("MCABANG").Rows(0)("AL2").ToString
                        .sTelp = LDs.Tables("MCABANG").Rows(0)("TELP").ToString
                        ' Fax and city are blanked because the MCABANG row is read only for name,
                        ' address, phone and tax number.
                        .sFax = ""
                        .sKota = ""
                        .sNPWP = LDs.Tables("MCABANG").Rows(0)("NPWP").ToString
                    Else
                        ' An unknown branch clears every field, so nothing is left over in the
                        ' shared AttributToko from an earlier call.
                        .sNama = ""
                        .sAlamat1 = ""
                        .sAlamat2 = ""
                        .sTelp = ""
                        .sFax = ""
                        .sKota = ""
                        .sNPWP = ""
                    End If
                End If
            End With
        End If
    End Sub
End Module
