' Supplier form logic for picking a supplier group and a branch by code, moving to the next or
' previous supplier, recalculating outstanding payables, and listing the open payable documents of
' the current supplier. GetNavigation numbers every supplier code in a temporary table, loads the
' neighbouring code through RefreshData and then calls ShowPopUpHutang to fill the payables grid.
' All methods share the form-level sSQL string, and each one overwrites it before use.
' txtKode.Text serves as the current supplier key for navigation, refresh and the payables query.
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient
Partial Public Class frMSUPPLIER
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The prompt indents group names by three spaces per level above SUB_INDEX 2, so the list
    ''' reads as a tree. Rows with SUB_INDEX outside 2 to 7 get a NULL name because the CASE has no
    ''' ELSE. The Index column is hidden with width 0. On confirmation, sValues(2) is used, which is
    ''' KODE2 in the select list.
    ''' </summary>
    Private Sub txtKlp_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlp.ButtonClick
        If ModulGlobal.ShowPrompt("Prompt Kelompok Supplier",
                                  "SELECT " &
                                  "CASE " &
                                  "WHEN SUB_INDEX=2 THEN NAMA " &
                                  "WHEN SUB_INDEX=3 THEN CONCAT('   ',NAMA) " &
                                  "WHEN SUB_INDEX=4 THEN CONCAT('      ',NAMA) " &
                                  "WHEN SUB_INDEX=5 THEN CONCAT('         ',NAMA) " &
                                  "WHEN SUB_INDEX=6 THEN CONCAT('            ',NAMA) " &
                                  "WHEN SUB_INDEX=7 THEN CONCAT('               ',NAMA) " &
                                  "END AS NAMA,INISIAL,KODE AS KODE2,SUB_INDEX " &
                                  "FROM MKLPSUPPLIER",
                                  "MKLPSUPPLIER",
                                  New String() {"Kelompok Supplier", "Inisial", "Kode", "Index"},
                                  False, New String() {"INISIAL", "SUB_INDEX"},
                                  New Integer() {200, 50, 100, 0},
                                  New Boolean() {True, True, True, False},
                                  ModulGlobal.enumMaster.BUKAN_MASTER,
                                  ModuleProject.eJTrans.Master, "", "") = True Then
            txtKlp.Text = ModulGlobal.sValues(2)
        End If
    End Sub
    ''' <summary>
    ''' This also runs when the button click assigns txtKlp.Text, so the group name follows both
    ''' picked and typed codes. The code is escaped before it goes into the quoted literal, and the
    ''' lookup falls back to the supplied default when no group matches.
    ''' </summary>
    Private Sub txtKlp_EditValueChanged(sender As Object, e As EventArgs) Handles txtKlp.EditValueChanged
        txtNamaKlp.Text = CStr(GetFieldValue("MKLPSUPPLIER", "KODE='" & MySqlHelper.EscapeString(txtKlp.Text) & "'", "NAMA", ""))
    End Sub
    Private Sub txtKreditLimit_EditValueChanged(sender As Object, e As EventArgs) Handles txtKreditLimit.EditValueChanged

    End Sub

    ''' <summary>
    ''' Moves one supplier forward or back from KODE. For example, if the insert numbers codes S01,
    ''' S02 and S03 as IDs 1, 2 and 3, then Next from S02 queries ID 3 and loads S03. Next from S03
    ''' queries ID 4, finds nothing and shows the last-record message.
    ''' </summary>
    Private Sub GetNavigation(ByVal KODE As String, ByVal bNext As Boolean)
        Try
            ' With no current code, it loads whichever row the unordered LIMIT 1 query returns and
            ' skips the popup refresh.
            If KODE = "" Then
                sSQL = "SELECT KODE FROM MSUPPLIER LIMIT 1"
                Dim DS As New DataSet
                DS = GetDataSet("MSUPPLIER", sSQL)
                If DS.Tables("MSUPPLIER").Rows.Count > 0 Then
                    RefreshData(DS.Tables("MSUPPLIER").Rows(0)("KODE").ToString)
                End If
            Else
                Dim sConnString As String = ""
                Dim CNX As MySqlConnection
                ' A dedicated connection is built from stored settings because a MySQL temporary
                ' table is visible only in the session that created it. The create, insert and
                ' lookups must therefore all use CNX. The port defaults to 3306, and the password
                ' goes through Decrypt_Word first.
                sConnString = "Server=" & GetSetting(sID & CL, "Database", "Server", "") & ";"
                sConnString = sConnString & "Port=" & GetSetting(sID & CL, "Database", "Port", "3306") & ";"
                sConnString = sConnString & "User ID=" & GetSetting(sID & CL, "Database", "User", "") & ";"
                sConnString = sConnString & "Password=" & Decrypt_Word(GetSetting(sID & CL, "Database", "Password", "")) & ";"
                sConnString = sConnString & "Database=" & GetSetting(sID & CL, "Database", "Database", "") & ""
                CNX = New MySqlConnection(sConnString)
                ' Open runs before the inner Try, so a failed open goes straight to the outer
                ' Catch without trying to drop the table.
                CNX.Open()
                Try
                sSQL = "CREATE TEMPORARY TABLE NAVIGATION(ID INT NOT NULL AUTO_INCREMENT,KODE VARCHAR(20) NULL,PRIMARY KEY(ID))" & vbCrLf
                ExecuteSQL_Single(CNX, sSQL)
                ' AUTO_INCREMENT assigns IDs in the order the SELECT returns codes, so adjacent
                ' suppliers are exactly ID±1.
                sSQL = "INSERT INTO NAVIGATION(KODE)" & vbCrLf
                sSQL = sSQL & "SELECT KODE FROM MSUPPLIER "
                ExecuteSQL_Single(CNX, sSQL)
                Dim DS As New DataSet
                ' If the current code is not found, nothing is loaded and no message appears, but
                ' the popup is still refreshed below.
                DS = GetDataSetSingle(CNX, "NAVIGATION", "SELECT * FROM NAVIGATION WHERE KODE='" & MySqlHelper.EscapeString(KODE) & "'")
                If DS.Tables("NAVIGATION").Rows.Count > 0 Then
                    Dim DSS As New DataSet
                    If bNext Then
                        ' "FAKTUR" is only the DataSet table name for the neighbour row.
                        DSS = GetDataSetSingle(CNX, "FAKTUR", "SELECT * FROM NAVIGATION WHERE ID=" & CInt(DS.Tables("NAVIGATION").Rows(0)("ID")) + 1 & " ")
                    Else
                        DSS = GetDataSetSingle(CNX, "FAKTUR", "SELECT * FROM NAVIGATION WHERE ID=" & CInt(DS.Tables("NAVIGATION").Rows(0)("ID")) - 1 & " ")
                    End If

                    ' Zero rows means the move went past the first or last ID.
                    If DSS.Tables("FAKTUR").Rows.Count > 0 Then
                        RefreshData(DSS.Tables("FAKTUR").Rows(0)("KODE").ToString)
                    Else
                        If bNext Then
                            MsgBox("Data Terakhir", MsgBoxStyle.Information)
                        Else
                            MsgBox("Data Awal", MsgBoxStyle.Information)
                        End If

                    End If
                End If
                ' The popup query reads txtKode.Text, so it reflects whatever code the form holds
                ' after RefreshData.
                ShowPopUpHutang()
                Finally
                    ' IF EXISTS keeps this drop from raising when the CREATE itself failed.
                    ExecuteSQL_Single(CNX, "DROP TEMPORARY TABLE IF EXISTS NAVIGATION")
                    CNX.Close()
                End Try
            End If
        Catch ex As Exception
            ' Any failure in either branch is reported in a message box and not rethrown.
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub cmdNext_Click(sender As Object, e As EventArgs) Handles cmdNext.Click
        GetNavigation(txtKode.Text, True)
    End Sub
    Private Sub cmdPrev_Click(sender As Object, e As EventArgs) Handles cmdPrev.Click
        GetNavigation(txtKode.Text, False)
    End Sub

    ''' <summary>
    ''' The recalculation runs before the reload so RefreshData shows the updated values.
    ''' </summary>
    Private Sub cmdRefreshHutang_Click(sender As Object, e As EventArgs) Handles cmdRefreshHutang.Click
        If txtKode.Text <> "" Then
            UpdateBatasKreditSupplier(txtKode.Text)
            RefreshData(txtKode.Text)
        End If
    End Sub
    ''' <summary>
    ''' Recalculates the credit state for every supplier after a Yes confirmation. The progress
    ''' maximum equals the row count with step 1, so 40 suppliers give 40 steps that end at the
    ''' maximum. With no suppliers, the progress form never opens.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        If MsgBox("Proses ini akan memperbaharui sisa hutang untuk semua supplier. Apakah proses akan dilanjutkan?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Proses Refresh Sisa Hutang :") = MsgBoxResult.Yes Then
            sSQL = "SELECT KODE,NAMA FROM MSUPPLIER"
            Dim DS As New DataSet
            DS = GetDataSet("MSUPPLIER", sSQL)
            If DS.Tables("MSUPPLIER").Rows.Count > 0 Then
                frmProgress.Show()
                frmProgress.PB.Properties.Minimum = 0
                frmProgress.PB.Properties.Maximum = DS.Tables("MSUPPLIER").Rows.Count
                frmProgress.PB.Properties.Step = 1
                For a As Integer = 0 To DS.Tables("MSUPPLIER").Rows.Count - 1
                    Dim KODE As String = DS.Tables("MSUPPLIER").Rows(a)("KODE").ToString
                    Dim NAMA As String = DS.Tables("MSUPPLIER").Rows(a)("NAMA").ToString
                    frmProgress.lblInfo.Text = NAMA
                    ' The loop runs on the UI thread without yielding, so the explicit Update
                    ' calls are what repaint the label and bar on each pass.
                    frmProgress.lblInfo.Update()
                    UpdateBatasKreditSupplier(KODE)
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                Next
                frmProgress.Close()
            End If
        End If


    End Sub

    ''' <summary>
    ''' Builds a ledger by UNION ALL of every source that changes a supplier's payable. Each row
    ''' carries AWAL (opening), DEBET (increase), KREDIT (payment or return) and DISC. T2 groups
    ''' rows per document, with NETTO = AWAL+DEBET, BAYAR = KREDIT+DISC and SISA = NETTO−BAYAR. For
    ''' example, an invoice of 1,000,000 with a payment of 600,000 and a discount of 50,000 shows
    ''' SISA 350,000. Paying 950,000 with a 50,000 discount gives 0 and the row is hidden.
    ''' </summary>
    Private Sub ShowPopUpHutang()
        Try
            sSQL = "SELECT T3.* FROM(" & vbCrLf
            sSQL += "SELECT 'HUTANG' AS TIPE,T2.NAMA AS RELASI,T2.BUKTI AS NO_FAKTUR,SUM(T2.AWAL)+SUM(T2.DEBET) AS NETTO,SUM(T2.KREDIT)+SUM(DISC) AS BAYAR,T2.REF,T2.TGL,T2.JTGL,SUM(T2.AWAL)+SUM(T2.DEBET)-SUM(T2.KREDIT)-SUM(DISC) AS SISA FROM (" & vbCrLf
            sSQL += "SELECT T1.CABANG,T1.NO_FAKTUR AS BUKTI,T1.REF,T1.TGL,T1.JTGL,T1.SUPP AS RELASI,T1.VOUCHER,'' AS NAMA,T1.AWAL,T1.DEBET,T1.KREDIT,T1.DISC AS DISC FROM (" & vbCrLf
            sSQL = sSQL & "SELECT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,A.SALDO AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC FROM THUTANGDAGANGAWAL A WHERE A.SUPP='" & MySqlHelper.EscapeString(txtKode.Text) & "' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' Payments against opening balances match on NO_FAKTUR and supplier.
            sSQL = sSQL & "SELECT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM THUTANGDAGANGAWAL A INNER JOIN TPEMBAYARANB C ON A.NO_FAKTUR=C.NO_FAKTUR AND A.SUPP=C.SUPP INNER JOIN TPEMBAYARANA D ON C.VOUCHER=D.VOUCHER WHERE A.SUPP='" & MySqlHelper.EscapeString(txtKode.Text) & "'" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,0 AS AWAL,A.NETTO AS DEBET,0 AS KREDIT,0 AS DISC FROM TBELIA A WHERE A.SUPP='" & MySqlHelper.EscapeString(txtKode.Text) & "' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM TBELIA A INNER JOIN TPEMBAYARANB C ON A.NO_FAKTUR=C.NO_FAKTUR AND A.SUPP=C.SUPP INNER JOIN TPEMBAYARANA D ON C.VOUCHER=D.VOUCHER WHERE A.SUPP='" & MySqlHelper.EscapeString(txtKode.Text) & "' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' For payments made to the secondary supplier SUPP2, that column is aliased as SUPP so
            ' the rows group under the same RELASI.
            sSQL = sSQL & "SELECT A.CABANG,A.SUPP2 AS SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM TBELIA A INNER JOIN TPEMBAYARANB C ON A.NO_FAKTUR=C.NO_FAKTUR AND A.SUPP2=C.SUPP INNER JOIN TPEMBAYARANA D ON C.VOUCHER=D.VOUCHER WHERE A.SUPP2='" & MySqlHelper.EscapeString(txtKode.Text) & "' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' Purchase returns lower the balance as KREDIT, and debit notes on those returns add
            ' it back as DEBET.
            sSQL = sSQL & "SELECT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,0 AS AWAL,0 AS DEBET,A.NETTO AS KREDIT,0 AS DISC FROM TRETURBELIA A WHERE A.SUPP='" & MySqlHelper.EscapeString(txtKode.Text) & "' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,C.DK AS DEBET,0 AS KREDIT,0 AS DISC FROM TRETURBELIA A INNER JOIN TNOTADEBETB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TNOTADEBETA D ON C.VOUCHER=D.VOUCHER WHERE A.SUPP='" & MySqlHelper.EscapeString(txtKode.Text) & "' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' Refund lines are summed per note before the union, and the due date is set to the
            ' note date.
            sSQL = sSQL & "SELECT A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_NOTA,A.REF,'' AS VOUCHER,0 AS AWAL,0 AS DEBET, SUM(B.TOTAL) AS KREDIT,0 AS DISC FROM TREFUNDBELIA A INNER JOIN TREFUNDBELIB B ON A.NO_NOTA=B.NO_NOTA WHERE A.SUPP='" & MySqlHelper.EscapeString(txtKode.Text) & "' " & vbCrLf
            sSQL += "GROUP BY A.CABANG,A.TGL,A.NO_NOTA,A.REF,A.SUPP" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_NOTA,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,C.DK AS DEBET,0 AS KREDIT,0 AS DISC FROM TREFUNDBELIA A INNER JOIN TNOTADEBETB C ON A.NO_NOTA=C.NO_FAKTUR INNER JOIN TNOTADEBETA D ON C.VOUCHER=D.VOUCHER WHERE A.SUPP='" & MySqlHelper.EscapeString(txtKode.Text) & "' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,0 AS AWAL,A.NETTO AS DEBET,0 AS KREDIT,0 AS DISC FROM TTERIMARETURA A WHERE A.SUPP='" & MySqlHelper.EscapeString(txtKode.Text) & "' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM TTERIMARETURA A INNER JOIN TPEMBAYARANB C ON A.NO_FAKTUR=C.NO_FAKTUR AND A.SUPP=C.SUPP INNER JOIN TPEMBAYARANA D ON C.VOUCHER=D.VOUCHER WHERE A.SUPP='" & MySqlHelper.EscapeString(txtKode.Text) & "' " & vbCrLf
            ' Only the FashionOne and Toserba versions include service-note deductions and their
            ' debit notes.
            Select Case sVersi
                Case eVersi.FashionOne, eVersi.Toserba
                    sSQL += "UNION ALL" & vbCrLf
                    sSQL = sSQL & "SELECT A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,'' AS REF,'' AS VOUCHER,0 AS AWAL,0 AS DEBET,A.NILAI_PR AS KREDIT,0 AS DISC FROM TPOTONGNOTASERVICE2 A WHERE A.SUPP='" & MySqlHelper.EscapeString(txtKode.Text) & "' " & vbCrLf
                    sSQL += "UNION ALL" & vbCrLf
                    sSQL = sSQL & "SELECT A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,'' AS REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,C.DK AS DEBET,0 AS KREDIT,0 AS DISC FROM TPOTONGNOTASERVICE2 A INNER JOIN TNOTADEBETB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TNOTADEBETA D ON C.VOUCHER=D.VOUCHER WHERE A.SUPP='" & MySqlHelper.EscapeString(txtKode.Text) & "' " & vbCrLf
                Case Else

            End Select
            sSQL += ") T1 " & vbCrLf
            sSQL += ") T2 " & vbCrLf
            sSQL += "GROUP BY T2.CABANG,T2.BUKTI,T2.REF,T2.TGL,T2.JTGL,T2.RELASI,T2.NAMA" & vbCrLf
            ' Documents whose balance nets to zero are dropped, and the newest TGL comes first.
            sSQL += ") T3 WHERE T3.SISA<>0" & vbCrLf
            sSQL += "ORDER BY T3.TGL DESC" & vbCrLf

            ' The adapter, builder and table are form-level fields replaced on each call. The grid
            ' binds to the new dtTrading, and the panel is shown only after a successful fill.
            daTrading = New MySqlDataAdapter(sSQL, CN)
            cbTrading = New MySqlCommandBuilder(daTrading)
            dtTrading = New DataTable
            daTrading.Fill(dtTrading)
            GridControl2.DataSource = dtTrading
            panelHistorisHutang.Visible = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        ' The branch prompt returns sValues(4), which is KODE in its select list.
        If ModulGlobal.ShowPrompt("Prompt Cabang",
                                  "SELECT NAMA,AL1,AL2,TELP,KODE,NPWP FROM MCABANG",
                                  "MCABANG",
                                  New String() {"Nama", "Alamat", "Alamat2", "Telpon", "Kode", "NPWP"},
                                  True, New String() {},
                                  New Integer() {300, 200, 200, 75, 60, 80},
                                  New Boolean() {True, True, True, True, True, True},
                                  ModulGlobal.enumMaster.BUKAN_MASTER,
                                  ModuleProject.eJTrans.Master, "", "") = True Then
            txtToko.Text = ModulGlobal.sValues(4)
        End If
    End Sub

    ''' <summary>
    ''' Runs for both picked and typed codes, and shows the branch name for the escaped code, or the
    ''' default when none matches.
    ''' </summary>
    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & MySqlHelper.EscapeString(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

End Class
