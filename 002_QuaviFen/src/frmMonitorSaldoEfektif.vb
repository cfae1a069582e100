Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports MySql.Data.MySqlClient

''' <summary>
''' Lists the accounts stored in MONITOR_SALDO with their limit (PLAFON) and stored effective
''' balance (SALDO). Pressing F9 opens a panel to recalculate the focused row.
''' </summary>
Public Class frmMonitorSaldoEfektif
    Dim dtTrading As DataTable
    Dim daTrading As MySqlDataAdapter
    Dim cbTrading As MySqlCommandBuilder
    Dim iLastRow As Long = 0
    Dim bPromptGrid As Boolean = False
    ''' <summary>
    ''' Builds a new adapter and table on each call, so the grid loses its focus and scroll position
    ''' and shows rows in RECNUM order.
    ''' </summary>
    Public Sub RefreshGrid()
        Try
            daTrading = New MySqlDataAdapter("SELECT * FROM MONITOR_SALDO ORDER BY RECNUM", CN)
            cbTrading = New MySqlCommandBuilder(daTrading)
            dtTrading = New DataTable
            daTrading.Fill(dtTrading)

            grdGrid.DataSource = dtTrading

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub frmMonitorSaldoEfektif_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' KeyPreview is on, so Escape closes the form even while the grid has focus.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmMonitorSaldoEfektif_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RefreshGrid()
    End Sub

    Private Sub repPerkiraan_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repPerkiraan.ButtonClick
        PromptBRG()
    End Sub
    Private Sub PromptBRG()
        ' Only the new-item row can take an account. An existing row keeps its account and can
        ' only be deleted.
        If Not GridView6.IsNewItemRow(GridView6.FocusedRowHandle) Then Exit Sub

        ' The CASE indents KET by three spaces per level above 1, up to 15 spaces at level 6. A
        ' level outside 1 to 6 yields NULL.
        If ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET " & _
                       "WHEN I_LEVEL=2 THEN CONCAT('   ',KET) " & _
                       "WHEN I_LEVEL=3 THEN CONCAT('      ',KET) " & _
                       "WHEN I_LEVEL=4 THEN CONCAT('         ',KET) " & _
                       "WHEN I_LEVEL=5 THEN CONCAT('            ',KET) " & _
                       "WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL," & _
                       "CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE," & _
                       "CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN," & _
                       "CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL," & _
                       "CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN " & _
                       "FROM MPERKIRAAN ", _
                       "MPERKIRAAN", _
                       New String() {"Keterangan", "Perkiraan", "Level", _
                                     "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, New String() {"KODE"}, _
                        New Integer() {390, 100, 40, 70, 70, 80, 90}, New Boolean() {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then


            ' An account rejected by CekAccountJurnal is not added.
            If Not CekAccountJurnal(sValues(1)) Then
                Exit Sub
            End If


            ' Checks rows already saved in MONITOR_SALDO, so an account cannot be listed twice.
            ' Unsaved rows in the grid are not checked.
            If bValidFieldValue("MONITOR_SALDO", "PERKIRAAN='" & MySqlHelper.EscapeString(sValues(1) & "") & "'") = True Then
                MsgBox("Perkiraan sudah ada", vbInformation)
                Exit Sub
            End If

            bPromptGrid = True
            If GridView6.IsNewItemRow(GridView6.FocusedRowHandle) = True Then
                bPromptGrid = True
                GridView6.AddNewRow()
                GridView6.SetRowCellValue(GridView6.FocusedRowHandle, GridView6.Columns("PERKIRAAN"), sValues(1))
                ' Trim removes leading and trailing spaces, so the stored description carries no
                ' indentation.
                GridView6.SetRowCellValue(GridView6.FocusedRowHandle, GridView6.Columns("KET"), sValues(0).Trim())
                ' PLAFON and SALDO start at 0. The limit is typed in afterwards, and SALDO changes
                ' only through the F9 recalculation.
                GridView6.SetRowCellValue(GridView6.FocusedRowHandle, GridView6.Columns("PLAFON"), "0")
                GridView6.SetRowCellValue(GridView6.FocusedRowHandle, GridView6.Columns("SALDO"), "0")
                bPromptGrid = True
                ' Committing the row raises RowUpdated, which saves it to the database and reloads
                ' the grid so the new RECNUM appears.
                GridView6.UpdateCurrentRow()
            Else
                GridView6.SetRowCellValue(GridView6.FocusedRowHandle, GridView6.Columns("PERKIRAAN"), sValues(1))
                GridView6.SetRowCellValue(GridView6.FocusedRowHandle, GridView6.Columns("KET"), sValues(0).Trim())
                GridView6.SetRowCellValue(GridView6.FocusedRowHandle, GridView6.Columns("PLAFON"), "0")
                GridView6.SetRowCellValue(GridView6.FocusedRowHandle, GridView6.Columns("SALDO"), "0")
            End If
            bPromptGrid = False
        End If
    End Sub
    ''' <summary>
    ''' Writes grid edits back through the adapter, then always reloads, so an edit that fails
    ''' validation is discarded. Returns True only when the row was accepted and written.
    ''' </summary>
    Private Function SaveGridData() As Boolean
        Try
            Dim dg As ColumnView = grdGrid.FocusedView
            ' Closing the editor pushes the value still being typed into the row before it is
            ' validated.
            dg.CloseEditor()
            Dim cbTrading As MySqlCommandBuilder
            If dg.UpdateCurrentRow Then
                cbTrading = New MySqlCommandBuilder(daTrading)
                ' OverwriteChanges makes the UPDATE match on the key only, so the last save wins.
                ' The command builder needs a primary key on MONITOR_SALDO to build this command.
                cbTrading.ConflictOption = ConflictOption.OverwriteChanges
                daTrading.UpdateCommand = cbTrading.GetUpdateCommand
                daTrading.Update(dtTrading)
                SaveGridData = True
            End If
            RefreshGrid()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    Private Sub GridView6_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView6.KeyDown
        If e.KeyCode = Keys.F9 Then
            ' The new-item row has no RECNUM to update, so the panel does not open for it.
            If GridView6.IsNewItemRow(GridView6.FocusedRowHandle) = True Then Exit Sub
            Me.GroupControl1.Visible = True
            ' Integer division centres the panel on screenHeight and screenWidth, then shifts it
            ' 100 up and 60 left; Top and Left are form coordinates. Example: a height of 768
            ' gives 384 - 44 - 100 = 240, and a width of 1366 gives 683 - 175 - 60 = 448.
            Me.GroupControl1.Top = screenHeight \ 2 - GroupControl1.Height \ 2 - 100
            Me.GroupControl1.Left = screenWidth \ 2 - GroupControl1.Width \ 2 - 60
        End If
    End Sub

    Private Sub GridView6_RowUpdated(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView6.RowUpdated
        If Not SaveGridData() Then
        End If
    End Sub

    Private Sub repPerkiraan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles repPerkiraan.KeyDown
        If e.KeyCode = Keys.F1 Then PromptBRG()
    End Sub

    Private Sub repPerkiraan_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles repPerkiraan.KeyPress
        ' Swallowing every key press stops typing in the account cell, so an account is chosen
        ' only through the button or F1.
        e.Handled = True
    End Sub

    Private Sub repDelete_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repDelete.ButtonClick
        ' Deletes straight in the database by RECNUM, bypassing the adapter, so the reload that
        ' follows is what removes the row from the grid.
        sSQL = "DELETE FROM MONITOR_SALDO WHERE RECNUM='" & MySqlHelper.EscapeString(GridView6.GetRowCellValue(GridView6.FocusedRowHandle, "RECNUM").ToString) & "'"
        ExecuteSQL(sSQL)
        iLastRow = GridView6.FocusedRowHandle
        RefreshGrid()
    End Sub

    Private Sub GridView6_CustomColumnDisplayText(ByVal sender As Object, ByVal e As CustomColumnDisplayTextEventArgs) Handles GridView6.CustomColumnDisplayText
        Dim grid As GridColumn = e.Column
        Select Case grid.Name
            Case "ROW_NO"
                ' ListSourceRowIndex is negative for the new-item row, which shows RowCount
                ' instead. Data rows are numbered by their position in the loaded table, which is
                ' RECNUM order, not by the on-screen sort.
                If Not e.ListSourceRowIndex < 0 Then
                    e.DisplayText = String.Concat((e.ListSourceRowIndex + 1).ToString(), ".")
                Else
                    e.DisplayText = String.Concat((GridView6.RowCount).ToString(), ".")
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Rebuilds this year's ledger lines for one account from the transaction tables into
    ''' TNERACATRADINGTEMP. It then adds the opening balance, cash, general journal and fixed-asset
    ''' entries. Every query compares the YEAR of the date with the client's current calendar year.
    ''' On any error it shows a generic message and returns 0.
    ''' </summary>
    Private Function HitungSaldoEfektif(ByVal PERKIRAAN As String) As Double
        Try
            Dim total_saldo_efektif As Double = 0
            ' Escaped once and reassigned, so every SQL fragment below uses the escaped value.
            ' Appending "" turns Nothing into an empty string.
            PERKIRAAN = MySqlHelper.EscapeString(PERKIRAAN & "")
            ' Empties the whole temp table, not just this account's rows, so it must run before
            ' the inserts below. If a later statement throws, the partial rows stay until the next
            ' call clears them.
            ExecuteSQL("DELETE FROM TNERACATRADINGTEMP")

            'HITUNG SALDO TAGIHAN PEMBELIAN YG BELUM JATUH TEMPO
            sSQL = "INSERT INTO TNERACATRADINGTEMP(TGL,NOBUK,REF,PERKIRAAN,KET,KET_BB,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT)" & vbCrLf
            ' The outer select sets DC from the account's SALDO_NORMAL (0 gives 'D', anything else
            ' 'C'). The stored DC is therefore the account's normal side, and the DC produced
            ' inside T1 is not used. The inner join to MPERKIRAAN drops any line whose account
            ' code has no master record.
            sSQL = sSQL & "SELECT T1.TGL,T1.NO_FAKTUR,T1.REF,T1.PERKIRAAN,MPERKIRAAN.KET,T1.KET_BB,T1.SUB_PERKIRAAN,T1.KET2,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,T1.DEBET,T1.KREDIT FROM(" & vbCrLf
            ' Each branch selects only the leg posted to the account being calculated, so usually
            ' only one branch returns rows for a given account. If one account were both the stock
            ' account and the supplier's payable account, both legs would land and cancel out.
            sSQL = sSQL & "SELECT 'PEMBELIAN' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,B.TOTAL AS DEBET,0 AS KREDIT,C.AC_PERSEDIAAN AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MKLPBARANG C ON B.KLP=C.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND C.AC_PERSEDIAAN='" & PERKIRAAN & "' " & vbCrLf
            ' UNION ALL keeps two identical lines, such as two detail rows of one invoice with
            ' equal totals. A plain UNION would merge them and understate the balance.
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT CONCAT('PEMBELIAN',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.TOTAL AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND C.AC_HUTANG='" & PERKIRAAN & "' " & vbCrLf
            sSQL = sSQL & ") T1 INNER JOIN MPERKIRAAN ON T1.PERKIRAAN=MPERKIRAAN.KODE" & vbCrLf
            ExecuteSQL(sSQL)

            'HITUNG REFUND RETURN PEMBELIAN
            sSQL = "INSERT INTO TNERACATRADINGTEMP(TGL,NOBUK,REF,PERKIRAAN,KET,KET_BB,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT)" & vbCrLf
            sSQL = sSQL & "SELECT T1.TGL,T1.NO_FAKTUR,T1.REF,T1.PERKIRAAN,MPERKIRAAN.KET,T1.KET_BB,T1.SUB_PERKIRAAN,T1.KET2,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,T1.DEBET,T1.KREDIT FROM(" & vbCrLf
            sSQL = sSQL & "SELECT 'RETUR BELI' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.TOTAL AS KREDIT,C.AC_PERSEDIAAN AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TRETURBELIA A INNER JOIN TRETURBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MKLPBARANG C ON B.KLP=C.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND C.AC_PERSEDIAAN='" & PERKIRAAN & "' " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT CONCAT('RETUR BELI',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,B.TOTAL AS DEBET,0 AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TRETURBELIA A INNER JOIN TRETURBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND C.AC_HUTANG='" & PERKIRAAN & "' " & vbCrLf
            sSQL = sSQL & ") T1 INNER JOIN MPERKIRAAN ON T1.PERKIRAAN=MPERKIRAAN.KODE" & vbCrLf
            ExecuteSQL(sSQL)

            'HITUNG SALDO TUKAR IMEI PEMBELIAN
            sSQL = "INSERT INTO TNERACATRADINGTEMP(TGL,NOBUK,REF,PERKIRAAN,KET,KET_BB,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT)" & vbCrLf
            sSQL = sSQL & "SELECT T1.TGL,T1.NO_FAKTUR,T1.REF,T1.PERKIRAAN,MPERKIRAAN.KET,T1.KET_BB,T1.SUB_PERKIRAAN,T1.KET2,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,T1.DEBET,T1.KREDIT FROM(" & vbCrLf
            ' Both legs go to AC_PERSEDIAAN, the debit through item group KLP and the credit
            ' through KLP2. When both groups share one stock account, a swap of 1,500,000 adds
            ' 1,500,000 and subtracts 1,500,000, net 0.
            sSQL = sSQL & "SELECT 'TUKAR IMEI BELI' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,A.HARGA AS DEBET,0 AS KREDIT,C.AC_PERSEDIAAN AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TTUKARSNBELI A INNER JOIN MKLPBARANG C ON A.KLP=C.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND C.AC_PERSEDIAAN='" & PERKIRAAN & "' " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT 'TUKAR IMEI BELI' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,A.HARGA AS KREDIT,C.AC_PERSEDIAAN AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TTUKARSNBELI A INNER JOIN MKLPBARANG C ON A.KLP2=C.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND C.AC_PERSEDIAAN='" & PERKIRAAN & "' " & vbCrLf
            sSQL = sSQL & ") T1 INNER JOIN MPERKIRAAN ON T1.PERKIRAAN=MPERKIRAAN.KODE" & vbCrLf
            ExecuteSQL(sSQL)

            'HITUNG REFUND PEMBELIAN
            sSQL = "INSERT INTO TNERACATRADINGTEMP(TGL,NOBUK,REF,PERKIRAAN,KET,KET_BB,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT)" & vbCrLf
            sSQL = sSQL & "SELECT T1.TGL,T1.NO_FAKTUR,T1.REF,T1.PERKIRAAN,MPERKIRAAN.KET,T1.KET_BB,T1.SUB_PERKIRAAN,T1.KET2,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,T1.DEBET,T1.KREDIT FROM(" & vbCrLf
            ' The refund is keyed by NO_NOTA, renamed to NO_FAKTUR to fit the shared column list.
            ' It debits the supplier payable and credits AC_REFUNDBELI.
            sSQL = sSQL & "SELECT CONCAT('REFUND BELI',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_NOTA AS NO_FAKTUR,A.REF,'D' AS DC,B.TOTAL AS DEBET,0 AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TREFUNDBELIA A INNER JOIN TREFUNDBELIB B ON A.NO_NOTA=B.NO_NOTA INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND C.AC_HUTANG='" & PERKIRAAN & "' " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT 'REFUND BELI' AS KET_BB,A.TGL,A.NO_NOTA AS NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.TOTAL AS KREDIT,C.AC_REFUNDBELI AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TREFUNDBELIA A INNER JOIN TREFUNDBELIB B ON A.NO_NOTA=B.NO_NOTA INNER JOIN MKLPBARANG C ON B.KLP=C.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND C.AC_REFUNDBELI='" & PERKIRAAN & "' " & vbCrLf
            sSQL = sSQL & ") T1 INNER JOIN MPERKIRAAN ON T1.PERKIRAAN=MPERKIRAAN.KODE" & vbCrLf
            ExecuteSQL(sSQL)

            'HITUNG SALDO TAGIHAN PENJUALAN YG BELUM JATUH TEMPO
            sSQL = "INSERT INTO TNERACATRADINGTEMP(TGL,NOBUK,REF,PERKIRAAN,KET,KET_BB,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT)" & vbCrLf
            sSQL = sSQL & "SELECT T1.TGL,T1.NO_FAKTUR,T1.REF,T1.PERKIRAAN,MPERKIRAAN.KET,T1.KET_BB,T1.SUB_PERKIRAAN,T1.KET2,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,T1.DEBET,T1.KREDIT FROM(" & vbCrLf
            sSQL = sSQL & "SELECT CONCAT('TAGIHAN',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,B.TOTAL AS DEBET,0 AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND C.AC_PIUTANG='" & PERKIRAAN & "' " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' A sale posts four legs: receivable debit and revenue credit at TOTAL, and
            ' cost-of-goods debit and stock credit at HPP.
            sSQL = sSQL & "SELECT 'PENJUALAN' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.TOTAL AS KREDIT,C.AC_PENJUALAN AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MKLPBARANG C ON B.KLP=C.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND C.AC_PENJUALAN='" & PERKIRAAN & "' " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT 'PENJUALAN' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,B.HPP AS DEBET,0 AS KREDIT,C.AC_HPPJUAL AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MKLPBARANG C ON B.KLP=C.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND C.AC_HPPJUAL='" & PERKIRAAN & "' " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT 'PENJUALAN' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.HPP AS KREDIT,C.AC_PERSEDIAAN AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MKLPBARANG C ON B.KLP=C.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND C.AC_PERSEDIAAN='" & PERKIRAAN & "' " & vbCrLf
            sSQL = sSQL & ") T1 INNER JOIN MPERKIRAAN ON T1.PERKIRAAN=MPERKIRAAN.KODE" & vbCrLf
            ExecuteSQL(sSQL)

            'HITUNG RETUR JUAL
            sSQL = "INSERT INTO TNERACATRADINGTEMP(TGL,NOBUK,REF,PERKIRAAN,KET,KET_BB,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT)" & vbCrLf
            sSQL = sSQL & "SELECT T1.TGL,T1.NO_FAKTUR,T1.REF,T1.PERKIRAAN,MPERKIRAAN.KET,T1.KET_BB,T1.SUB_PERKIRAAN,T1.KET2,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,T1.DEBET,T1.KREDIT FROM(" & vbCrLf
            ' A sales return posts the opposite sides: receivable credit and AC_RETURJUAL debit.
            sSQL = sSQL & "SELECT CONCAT('RETUR JUAL',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.TOTAL AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TRETURJUALA A INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND C.AC_PIUTANG='" & PERKIRAAN & "' " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT 'RETUR JUAL' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,B.TOTAL AS DEBET,0 AS KREDIT,C.AC_RETURJUAL AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TRETURJUALA A INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MKLPBARANG C ON B.KLP=C.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND C.AC_RETURJUAL='" & PERKIRAAN & "' " & vbCrLf
            sSQL = sSQL & ") T1 INNER JOIN MPERKIRAAN ON T1.PERKIRAAN=MPERKIRAAN.KODE" & vbCrLf
            ExecuteSQL(sSQL)

            'HITUNG SALDO TUKAR IMEI PENJUALAN
            sSQL = "INSERT INTO TNERACATRADINGTEMP(TGL,NOBUK,REF,PERKIRAAN,KET,KET_BB,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT)" & vbCrLf
            sSQL = sSQL & "SELECT T1.TGL,T1.NO_FAKTUR,T1.REF,T1.PERKIRAAN,MPERKIRAAN.KET,T1.KET_BB,T1.SUB_PERKIRAAN,T1.KET2,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,T1.DEBET,T1.KREDIT FROM(" & vbCrLf
            sSQL = sSQL & "SELECT 'TUKAR IMEI JUAL' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,A.HARGA AS DEBET,0 AS KREDIT,C.AC_PERSEDIAAN AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TTUKARSNJUAL A INNER JOIN MKLPBARANG C ON A.KLP2=C.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND C.AC_PERSEDIAAN='" & PERKIRAAN & "' " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT 'TUKAR IMEI JUAL' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,A.HARGA AS KREDIT,C.AC_PERSEDIAAN AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TTUKARSNJUAL A INNER JOIN MKLPBARANG C ON A.KLP=C.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND C.AC_PERSEDIAAN='" & PERKIRAAN & "' " & vbCrLf
            sSQL = sSQL & ") T1 INNER JOIN MPERKIRAAN ON T1.PERKIRAAN=MPERKIRAAN.KODE" & vbCrLf
            ExecuteSQL(sSQL)

            'HITUNG REFUND PENJUALAN
            sSQL = "INSERT INTO TNERACATRADINGTEMP(TGL,NOBUK,REF,PERKIRAAN,KET,KET_BB,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT)" & vbCrLf
            sSQL = sSQL & "SELECT T1.TGL,T1.NO_FAKTUR,T1.REF,T1.PERKIRAAN,MPERKIRAAN.KET,T1.KET_BB,T1.SUB_PERKIRAAN,T1.KET2,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,T1.DEBET,T1.KREDIT FROM(" & vbCrLf
            sSQL = sSQL & "SELECT 'REFUND JUAL' AS KET_BB,A.TGL,A.NO_NOTA AS NO_FAKTUR,A.REF,'D' AS DC,B.TOTAL AS DEBET,0 AS KREDIT,C.AC_REFUNDJUAL AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TREFUNDJUALA A INNER JOIN TREFUNDJUALB B ON A.NO_NOTA=B.NO_NOTA INNER JOIN MKLPBARANG C ON B.KLP=C.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND C.AC_REFUNDJUAL='" & PERKIRAAN & "' " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT CONCAT('REFUND JUAL',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_NOTA AS NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.TOTAL AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TREFUNDJUALA A INNER JOIN TREFUNDJUALB B ON A.NO_NOTA=B.NO_NOTA INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND C.AC_PIUTANG='" & PERKIRAAN & "' " & vbCrLf
            sSQL = sSQL & ") T1 INNER JOIN MPERKIRAAN ON T1.PERKIRAAN=MPERKIRAAN.KODE" & vbCrLf
            ExecuteSQL(sSQL)

            '-------------------- UTANG PIUTANG UANG MUKA -----------------------------
            'UTANG UANG MUKA
            sSQL = "INSERT INTO TNERACATRADINGTEMP(TGL,NOBUK,REF,PERKIRAAN,KET,KET_BB,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT)" & vbCrLf
            sSQL = sSQL & "SELECT T1.TGL,T1.NO_FAKTUR,T1.REF,T1.PERKIRAAN,MPERKIRAAN.KET,T1.KET_BB,T1.SUB_PERKIRAAN,T1.KET2,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,T1.DEBET,T1.KREDIT FROM(" & vbCrLf
            ' A supplier down payment debits the supplier's AC_UANGMUKA and credits the payment
            ' type's cash account. The customer block below does the reverse.
            sSQL = sSQL & "SELECT 'UANG MUKA PEMBELIAN' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,A.NILAI AS DEBET,0 AS KREDIT,C.AC_UANGMUKA AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TUMBELI A INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND C.AC_UANGMUKA='" & PERKIRAAN & "' " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT 'UANG MUKA PEMBELIAN' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,A.NILAI AS KREDIT,C.AC_KAS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TUMBELI A INNER JOIN MTIPEBAYAR C ON A.TIPE_BAYAR=C.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND C.AC_KAS='" & PERKIRAAN & "' " & vbCrLf
            sSQL = sSQL & ") T1 INNER JOIN MPERKIRAAN ON T1.PERKIRAAN=MPERKIRAAN.KODE" & vbCrLf
            ExecuteSQL(sSQL)

            'PIUTANG UANG MUKA
            sSQL = "INSERT INTO TNERACATRADINGTEMP(TGL,NOBUK,REF,PERKIRAAN,KET,KET_BB,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT)" & vbCrLf
            sSQL = sSQL & "SELECT T1.TGL,T1.NO_FAKTUR,T1.REF,T1.PERKIRAAN,MPERKIRAAN.KET,T1.KET_BB,T1.SUB_PERKIRAAN,T1.KET2,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,T1.DEBET,T1.KREDIT FROM(" & vbCrLf
            sSQL = sSQL & "SELECT 'UANG MUKA PENJUALAN' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,A.NILAI AS KREDIT,C.AC_UANGMUKA AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TUMJUAL A INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND C.AC_UANGMUKA='" & PERKIRAAN & "' " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT 'UANG MUKA PENJUALAN' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,A.NILAI AS DEBET,0 AS KREDIT,C.AC_KAS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TUMJUAL A INNER JOIN MTIPEBAYAR C ON A.TIPE_BAYAR=C.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND C.AC_KAS='" & PERKIRAAN & "' " & vbCrLf
            sSQL = sSQL & ") T1 INNER JOIN MPERKIRAAN ON T1.PERKIRAAN=MPERKIRAAN.KODE" & vbCrLf
            ExecuteSQL(sSQL)

            '-------------------- ADJUSTMENT -----------------------------
            'HITUNG SALDO ADJUSTMENT
            sSQL = "INSERT INTO TNERACATRADINGTEMP(TGL,NOBUK,REF,PERKIRAAN,KET,KET_BB,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT)" & vbCrLf
            sSQL = sSQL & "SELECT T1.TGL,T1.NO_FAKTUR,T1.REF,T1.PERKIRAAN,MPERKIRAAN.KET,T1.KET_BB,T1.SUB_PERKIRAAN,T1.KET2,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,T1.DEBET,T1.KREDIT FROM(" & vbCrLf
            sSQL = sSQL & "SELECT 'ADJUSTMENT' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,B.TOTAL AS DEBET,0 AS KREDIT,C.AC_ADJUSTMENT AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MKLPBARANG C ON B.KLP=C.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND C.AC_ADJUSTMENT='" & PERKIRAAN & "' " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT 'ADJUSTMENT' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.TOTAL AS KREDIT,C.AC_PERSEDIAAN AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MKLPBARANG C ON B.KLP=C.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND C.AC_PERSEDIAAN='" & PERKIRAAN & "' " & vbCrLf
            sSQL = sSQL & ") T1 INNER JOIN MPERKIRAAN ON T1.PERKIRAAN=MPERKIRAAN.KODE" & vbCrLf
            ExecuteSQL(sSQL)

            '-------------------- PEMBAYARAN OTOMATIS -----------------------------
            'HITUNG PEMBAYARAN BELI
            sSQL = "INSERT INTO TNERACATRADINGTEMP(TGL,NOBUK,REF,PERKIRAAN,KET,KET_BB,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT)" & vbCrLf
            sSQL = sSQL & "SELECT T1.TGL,T1.NO_FAKTUR,T1.REF,T1.PERKIRAAN,MPERKIRAAN.KET,T1.KET_BB,T1.SUB_PERKIRAAN,T1.KET2,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,T1.DEBET,T1.KREDIT FROM(" & vbCrLf
            ' BAYAR minus DISC is the amount posted to both legs; for example, 1,000,000 paid with
            ' a 50,000 discount posts 950,000. FAKTUR_UM='' selects ordinary settlements, and the
            ' next block takes the rows where it is not empty. A row with NULL FAKTUR_UM matches
            ' neither comparison and is counted in neither block.
            sSQL = sSQL & "SELECT CONCAT('PEMBAYARAN',' ',C.NAMA) AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,'D' AS DC,(B.BAYAR-B.DISC) AS DEBET,0 AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPEMBAYARANA A INNER JOIN TPEMBAYARANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MSUPPLIER C ON B.SUPP=C.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND B.FAKTUR_UM='' AND C.AC_HUTANG='" & PERKIRAAN & "' " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT 'PEMBAYARAN' AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,(B.BAYAR-B.DISC) AS KREDIT,C.AC_KAS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPEMBAYARANA A INNER JOIN TPEMBAYARANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON A.TIPE_BAYAR=C.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND B.FAKTUR_UM='' AND C.AC_KAS='" & PERKIRAAN & "' " & vbCrLf
            sSQL = sSQL & ") T1 INNER JOIN MPERKIRAAN ON T1.PERKIRAAN=MPERKIRAAN.KODE" & vbCrLf
            ExecuteSQL(sSQL)
            'HITUNG PEMBAYARAN UANG MUKA BELI
            sSQL = "INSERT INTO TNERACATRADINGTEMP(TGL,NOBUK,REF,PERKIRAAN,KET,KET_BB,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT)" & vbCrLf
            sSQL = sSQL & "SELECT T1.TGL,T1.NO_FAKTUR,T1.REF,T1.PERKIRAAN,MPERKIRAAN.KET,T1.KET_BB,T1.SUB_PERKIRAAN,T1.KET2,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,T1.DEBET,T1.KREDIT FROM(" & vbCrLf
            sSQL = sSQL & "SELECT CONCAT('PEMBAYARAN',' ',C.NAMA) AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,'D' AS DC,(B.BAYAR-B.DISC) AS DEBET,0 AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPEMBAYARANA A INNER JOIN TPEMBAYARANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MSUPPLIER C ON B.SUPP=C.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND B.FAKTUR_UM<>'' AND C.AC_HUTANG='" & PERKIRAAN & "' " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT 'PEMBAYARAN' AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,(B.BAYAR-B.DISC) AS KREDIT,C.AC_KAS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPEMBAYARANA A INNER JOIN TPEMBAYARANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON A.TIPE_BAYAR=C.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND B.FAKTUR_UM<>'' AND C.AC_KAS='" & PERKIRAAN & "' " & vbCrLf
            sSQL = sSQL & ") T1 INNER JOIN MPERKIRAAN ON T1.PERKIRAAN=MPERKIRAAN.KODE" & vbCrLf
            ExecuteSQL(sSQL)

            'HITUNG PENERIMAAN JUAL
            sSQL = "INSERT INTO TNERACATRADINGTEMP(TGL,NOBUK,REF,PERKIRAAN,KET,KET_BB,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT)" & vbCrLf
            sSQL = sSQL & "SELECT T1.TGL,T1.NO_FAKTUR,T1.REF,T1.PERKIRAAN,MPERKIRAAN.KET,T1.KET_BB,T1.SUB_PERKIRAAN,T1.KET2,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,T1.DEBET,T1.KREDIT FROM(" & vbCrLf
            sSQL = sSQL & "SELECT 'PENERIMAAN' AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,'D' AS DC,(B.BAYAR-B.DISC) AS DEBET,0 AS KREDIT,C.AC_KAS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPENERIMAANA A INNER JOIN TPENERIMAANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON A.TIPE_BAYAR=C.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND B.FAKTUR_UM='' AND C.AC_KAS='" & PERKIRAAN & "' " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT CONCAT('PENERIMAAN',' ',C.NAMA) AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,(B.BAYAR-B.DISC) AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPENERIMAANA A INNER JOIN TPENERIMAANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MPELANGGAN C ON B.PELANGGAN=C.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND B.FAKTUR_UM='' AND C.AC_PIUTANG='" & PERKIRAAN & "' " & vbCrLf
            sSQL = sSQL & ") T1 INNER JOIN MPERKIRAAN ON T1.PERKIRAAN=MPERKIRAAN.KODE" & vbCrLf
            ExecuteSQL(sSQL)
            'HITUNG PENERIMAAN UANG MUKA JUAL
            sSQL = "INSERT INTO TNERACATRADINGTEMP(TGL,NOBUK,REF,PERKIRAAN,KET,KET_BB,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT)" & vbCrLf
            sSQL = sSQL & "SELECT T1.TGL,T1.NO_FAKTUR,T1.REF,T1.PERKIRAAN,MPERKIRAAN.KET,T1.KET_BB,T1.SUB_PERKIRAAN,T1.KET2,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,T1.DEBET,T1.KREDIT FROM(" & vbCrLf
            sSQL = sSQL & "SELECT 'PENERIMAAN' AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,'D' AS DC,(B.BAYAR-B.DISC) AS DEBET,0 AS KREDIT,C.AC_KAS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPENERIMAANA A INNER JOIN TPENERIMAANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON A.TIPE_BAYAR=C.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND B.FAKTUR_UM<>'' AND C.AC_KAS='" & PERKIRAAN & "' " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT CONCAT('PENERIMAAN',' ',C.NAMA) AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,(B.BAYAR-B.DISC) AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPENERIMAANA A INNER JOIN TPENERIMAANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MPELANGGAN C ON B.PELANGGAN=C.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND B.FAKTUR_UM<>'' AND C.AC_PIUTANG='" & PERKIRAAN & "' " & vbCrLf
            sSQL = sSQL & ") T1 INNER JOIN MPERKIRAAN ON T1.PERKIRAAN=MPERKIRAAN.KODE" & vbCrLf
            ExecuteSQL(sSQL)

            '-------------------- PEMBAYARAN NON-FIFO -----------------------------
            'HITUNG PENERIMAAN POTONG PIUTANG NON FIFO DARI PENJUALAN
            sSQL = "INSERT INTO TNERACATRADINGTEMP(TGL,NOBUK,REF,PERKIRAAN,KET,KET_BB,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT)" & vbCrLf
            sSQL = sSQL & "SELECT T1.TGL,T1.NO_FAKTUR,T1.REF,T1.PERKIRAAN,MPERKIRAAN.KET,T1.KET_BB,T1.SUB_PERKIRAAN,T1.KET2,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,T1.DEBET,T1.KREDIT FROM(" & vbCrLf
            ' A sale can carry up to three payment slots in TJUALD, and each slot has its own
            ' block. A slot whose TIPE_BAYAR is NULL or empty is skipped.
            sSQL = sSQL & "SELECT 'PENERIMAAN 1' AS KET_BB,A.TGL,A.NO_FAKTUR AS NO_FAKTUR,A.REF,'D' AS DC,(B.NILAI_BAYAR1) AS DEBET,0 AS KREDIT,C.AC_KAS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TJUALA A INNER JOIN TJUALD B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR1=C.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND IFNULL(B.TIPE_BAYAR1,'')<>'' AND C.AC_KAS='" & PERKIRAAN & "'" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT CONCAT('PENERIMAAN 1',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR AS NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,(B.NILAI_BAYAR1) AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TJUALA A INNER JOIN TJUALD B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND IFNULL(B.TIPE_BAYAR1,'')<>'' AND C.AC_PIUTANG='" & PERKIRAAN & "'" & vbCrLf
            sSQL = sSQL & ") T1 INNER JOIN MPERKIRAAN ON T1.PERKIRAAN=MPERKIRAAN.KODE" & vbCrLf
            ExecuteSQL(sSQL)

            'HITUNG PENERIMAAN POTONG PIUTANG NON FIFO DARI PENJUALAN
            sSQL = "INSERT INTO TNERACATRADINGTEMP(TGL,NOBUK,REF,PERKIRAAN,KET,KET_BB,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT)" & vbCrLf
            sSQL = sSQL & "SELECT T1.TGL,T1.NO_FAKTUR,T1.REF,T1.PERKIRAAN,MPERKIRAAN.KET,T1.KET_BB,T1.SUB_PERKIRAAN,T1.KET2,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,T1.DEBET,T1.KREDIT FROM(" & vbCrLf
            sSQL = sSQL & "SELECT 'PENERIMAAN 2' AS KET_BB,A.TGL,A.NO_FAKTUR AS NO_FAKTUR,A.REF,'D' AS DC,(B.NILAI_BAYAR2) AS DEBET,0 AS KREDIT,C.AC_KAS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TJUALA A INNER JOIN TJUALD B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR2=C.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND IFNULL(B.TIPE_BAYAR2,'')<>'' AND C.AC_KAS='" & PERKIRAAN & "'" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT CONCAT('PENERIMAAN 2',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR AS NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,(B.NILAI_BAYAR2) AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TJUALA A INNER JOIN TJUALD B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND IFNULL(B.TIPE_BAYAR2,'')<>'' AND C.AC_PIUTANG='" & PERKIRAAN & "'" & vbCrLf
            sSQL = sSQL & ") T1 INNER JOIN MPERKIRAAN ON T1.PERKIRAAN=MPERKIRAAN.KODE" & vbCrLf
            ExecuteSQL(sSQL)

            'HITUNG PENERIMAAN POTONG PIUTANG NON FIFO DARI PENJUALAN
            sSQL = "INSERT INTO TNERACATRADINGTEMP(TGL,NOBUK,REF,PERKIRAAN,KET,KET_BB,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT)" & vbCrLf
            sSQL = sSQL & "SELECT T1.TGL,T1.NO_FAKTUR,T1.REF,T1.PERKIRAAN,MPERKIRAAN.KET,T1.KET_BB,T1.SUB_PERKIRAAN,T1.KET2,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,T1.DEBET,T1.KREDIT FROM(" & vbCrLf
            sSQL = sSQL & "SELECT 'PENERIMAAN 3' AS KET_BB,A.TGL,A.NO_FAKTUR AS NO_FAKTUR,A.REF,'D' AS DC,(B.NILAI_BAYAR3) AS DEBET,0 AS KREDIT,C.AC_KAS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TJUALA A INNER JOIN TJUALD B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR3=C.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND IFNULL(B.TIPE_BAYAR3,'')<>'' AND C.AC_KAS='" & PERKIRAAN & "'" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT CONCAT('PENERIMAAN 3',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR AS NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,(B.NILAI_BAYAR3) AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TJUALA A INNER JOIN TJUALD B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND IFNULL(B.TIPE_BAYAR3,'')<>'' AND C.AC_PIUTANG='" & PERKIRAAN & "'" & vbCrLf
            sSQL = sSQL & ") T1 INNER JOIN MPERKIRAAN ON T1.PERKIRAAN=MPERKIRAAN.KODE" & vbCrLf
            ExecuteSQL(sSQL)

            'HITUNG NOTA DEBET
            sSQL = "INSERT INTO TNERACATRADINGTEMP(TGL,NOBUK,REF,PERKIRAAN,KET,KET_BB,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT)" & vbCrLf
            sSQL = sSQL & "SELECT T1.TGL,T1.NO_FAKTUR,T1.REF,T1.PERKIRAAN,MPERKIRAAN.KET,T1.KET_BB,T1.SUB_PERKIRAAN,T1.KET2,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,T1.DEBET,T1.KREDIT FROM(" & vbCrLf
            sSQL = sSQL & "SELECT 'NOTA DEBET' AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,'D' AS DC,B.DK AS DEBET,0 AS KREDIT,C.AC_KAS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TNOTADEBETA A INNER JOIN TNOTADEBETB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON A.TIPE_BAYAR=C.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND C.AC_KAS='" & PERKIRAAN & "' " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT CONCAT('NOTA DEBET',' ',C.NAMA) AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.DK AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TNOTADEBETA A INNER JOIN TNOTADEBETB B ON A.VOUCHER=B.VOUCHER INNER JOIN MSUPPLIER C ON B.SUPP=C.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND C.AC_HUTANG='" & PERKIRAAN & "' " & vbCrLf
            sSQL = sSQL & ") T1 INNER JOIN MPERKIRAAN ON T1.PERKIRAAN=MPERKIRAAN.KODE" & vbCrLf
            ExecuteSQL(sSQL)

            'HITUNG NOTA KREDIT
            sSQL = "INSERT INTO TNERACATRADINGTEMP(TGL,NOBUK,REF,PERKIRAAN,KET,KET_BB,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT)" & vbCrLf
            sSQL = sSQL & "SELECT T1.TGL,T1.NO_FAKTUR,T1.REF,T1.PERKIRAAN,MPERKIRAAN.KET,T1.KET_BB,T1.SUB_PERKIRAAN,T1.KET2,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,T1.DEBET,T1.KREDIT FROM(" & vbCrLf
            sSQL = sSQL & "SELECT CONCAT('NOTA KREDIT',' ',C.NAMA) AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,'D' AS DC,B.DK AS DEBET,0 AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TNOTAKREDITA A INNER JOIN TNOTAKREDITB B ON A.VOUCHER=B.VOUCHER INNER JOIN MPELANGGAN C ON B.PELANGGAN=C.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND C.AC_PIUTANG='" & PERKIRAAN & "' " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT 'NOTA KREDIT' AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.DK AS KREDIT,C.AC_KAS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TNOTAKREDITA A INNER JOIN TNOTAKREDITB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON A.TIPE_BAYAR=C.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND C.AC_KAS='" & PERKIRAAN & "' " & vbCrLf
            sSQL = sSQL & ") T1 INNER JOIN MPERKIRAAN ON T1.PERKIRAAN=MPERKIRAAN.KODE" & vbCrLf
            ExecuteSQL(sSQL)

            '----------------- TUKAR TAMBAH BARANG TUNAI --------------------------
            'HITUNG SALDO TUKAR TAMBAH BARANG TUNAI PEMBELIAN
            sSQL = "INSERT INTO TNERACATRADINGTEMP(TGL,NOBUK,REF,PERKIRAAN,KET,KET_BB,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT)" & vbCrLf
            ' NILAI_BAYAR is a header value repeated on every detail line, so grouping takes it
            ' out once per invoice instead of once per line. Example: stock lines of 1,000,000 and
            ' 500,000 with NILAI_BAYAR 300,000 give one row with DEBET 1,200,000. The payable
            ' branch carries NILAI_BAYAR 0 and a different KET_BB, so it forms its own group and
            ' is not reduced.
            sSQL = sSQL & "SELECT T2.TGL,T2.NO_FAKTUR,T2.REF,T2.PERKIRAAN,T2.KET,T2.KET_BB,T2.SUB_PERKIRAAN,T2.KET2,T2.DC,SUM(T2.DEBET)-T2.NILAI_BAYAR AS DEBET,SUM(T2.KREDIT) AS KREDIT FROM(" & vbCrLf
            sSQL = sSQL & "SELECT T1.TGL,T1.NO_FAKTUR,T1.REF,T1.PERKIRAAN,MPERKIRAAN.KET,T1.KET_BB,T1.SUB_PERKIRAAN,T1.KET2,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,T1.DEBET,T1.KREDIT,T1.NILAI_BAYAR FROM(" & vbCrLf
            ' 'M' lines post a stock debit and a supplier payable credit. The 'K' block below
            ' posts a receivable debit and a stock credit.
            sSQL = sSQL & "SELECT 'PEMBELIAN' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,B.TOTAL AS DEBET,0 AS KREDIT,C.AC_PERSEDIAAN AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2,A.NILAI_BAYAR FROM TTUKARTAMBAHA A INNER JOIN TTUKARTAMBAHB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MKLPBARANG C ON B.KLP=C.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND B.TIPE_BARANG='M' AND C.AC_PERSEDIAAN='" & PERKIRAAN & "'" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT CONCAT('TUKAR TAMBAH',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.TOTAL AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2,0 AS NILAI_BAYAR FROM TTUKARTAMBAHA A INNER JOIN TTUKARTAMBAHB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND B.TIPE_BARANG='M' AND C.AC_HUTANG='" & PERKIRAAN & "'" & vbCrLf
            sSQL = sSQL & ") T1 INNER JOIN MPERKIRAAN ON T1.PERKIRAAN=MPERKIRAAN.KODE" & vbCrLf
            sSQL = sSQL & ") T2 GROUP BY T2.TGL,T2.NO_FAKTUR,T2.REF,T2.PERKIRAAN,T2.KET,T2.KET_BB,T2.SUB_PERKIRAAN,T2.KET2,T2.DC,T2.NILAI_BAYAR" & vbCrLf
            ExecuteSQL(sSQL)
            sSQL = "INSERT INTO TNERACATRADINGTEMP(TGL,NOBUK,REF,PERKIRAAN,KET,KET_BB,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT)" & vbCrLf
            ' Same grouping on the 'K' side: NILAI_TERIMA is subtracted once from the summed stock
            ' credit. The receivable branch carries 0, so its debit stays whole.
            sSQL = sSQL & "SELECT T2.TGL,T2.NO_FAKTUR,T2.REF,T2.PERKIRAAN,T2.KET,T2.KET_BB,T2.SUB_PERKIRAAN,T2.KET2,T2.DC,SUM(T2.DEBET) AS DEBET,SUM(T2.KREDIT)-T2.NILAI_TERIMA AS KREDIT FROM(" & vbCrLf
            sSQL = sSQL & "SELECT T1.TGL,T1.NO_FAKTUR,T1.REF,T1.PERKIRAAN,MPERKIRAAN.KET,T1.KET_BB,T1.SUB_PERKIRAAN,T1.KET2,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,T1.DEBET,T1.KREDIT,T1.NILAI_TERIMA FROM(" & vbCrLf
            sSQL = sSQL & "SELECT CONCAT('TAGIHAN',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,B.TOTAL AS DEBET,0 AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2,0 AS NILAI_TERIMA FROM TTUKARTAMBAHA A INNER JOIN TTUKARTAMBAHB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND B.TIPE_BARANG='K' AND C.AC_PIUTANG='" & PERKIRAAN & "'" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT 'PENJUALAN' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.TOTAL AS KREDIT,C.AC_PERSEDIAAN AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2,A.NILAI_TERIMA FROM TTUKARTAMBAHA A INNER JOIN TTUKARTAMBAHB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MKLPBARANG C ON B.KLP=C.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND B.TIPE_BARANG='K' AND C.AC_PERSEDIAAN='" & PERKIRAAN & "'" & vbCrLf
            sSQL = sSQL & ") T1 INNER JOIN MPERKIRAAN ON T1.PERKIRAAN=MPERKIRAAN.KODE" & vbCrLf
            sSQL = sSQL & ") T2 GROUP BY T2.TGL,T2.NO_FAKTUR,T2.REF,T2.PERKIRAAN,T2.KET,T2.KET_BB,T2.SUB_PERKIRAAN,T2.KET2,T2.DC,T2.NILAI_TERIMA" & vbCrLf
            ExecuteSQL(sSQL)
            'HITUNG SALDO TUKAR TAMBAH BARANG TUNAI PEMBELIAN
            sSQL = "INSERT INTO TNERACATRADINGTEMP(TGL,NOBUK,REF,PERKIRAAN,KET,KET_BB,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT)" & vbCrLf
            sSQL = sSQL & "SELECT T1.TGL,T1.NO_FAKTUR,T1.REF,T1.PERKIRAAN,MPERKIRAAN.KET,T1.KET_BB,T1.SUB_PERKIRAAN,T1.KET2,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,T1.DEBET,T1.KREDIT FROM(" & vbCrLf
            sSQL = sSQL & "SELECT 'PENJUALAN' AS KET_BB,A.TGL,A.NO_FAKTUR AS NO_FAKTUR,A.REF,'D' AS DC,(A.NILAI_TERIMA) AS DEBET,0 AS KREDIT,C.AC_KAS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TTUKARTAMBAHA A INNER JOIN MTIPEBAYAR C ON A.TERIMA=C.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND IFNULL(A.TERIMA,'')<>'' AND C.AC_KAS='" & PERKIRAAN & "'" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT 'PEMBELIAN' AS KET_BB,A.TGL,A.NO_FAKTUR AS NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,(A.NILAI_BAYAR) AS KREDIT,C.AC_KAS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TTUKARTAMBAHA A INNER JOIN MTIPEBAYAR C ON A.BAYAR=C.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND IFNULL(A.BAYAR,'')<>'' AND C.AC_KAS='" & PERKIRAAN & "'" & vbCrLf
            sSQL = sSQL & ") T1 INNER JOIN MPERKIRAAN ON T1.PERKIRAAN=MPERKIRAAN.KODE" & vbCrLf
            ExecuteSQL(sSQL)

            'HITUNG SALDO MASA LALU
            Dim saldo_saldo As Double = 0
            Dim saldo_masuk As Double = 0
            Dim saldo_mutasi_keluar As Double = 0


            '----------------------------------- SALDO AWAL TAHUN ---------------------------------
            sSQL = "SELECT IFNULL(SUM(DEBET-KREDIT),0) AS SALDO FROM TNERACASALDO WHERE PERKIRAAN='" & PERKIRAAN & "'"

            Dim dsSaldo As New DataSet
            dsSaldo = GetDataSet("TNERACATRADINGTEMP", sSQL)

            ' SUM without GROUP BY returns one row even when nothing matches, and IFNULL turns
            ' that empty sum into 0, so CDbl does not receive DBNull.
            If dsSaldo.Tables("TNERACATRADINGTEMP").Rows.Count > 0 Then
                saldo_saldo = CDbl(dsSaldo.Tables("TNERACATRADINGTEMP").Rows(0).Item("SALDO"))
            End If
            '----------------------------------- TRANSAKSI TAHUN INI ---------------------------------
            sSQL = "SELECT IFNULL(SUM(DEBET-KREDIT),0) AS SALDO FROM TNERACATRADINGTEMP"

            Dim dsSaldo_this_year As New DataSet
            dsSaldo_this_year = GetDataSet("TNERACATRADINGTEMP", sSQL)

            If dsSaldo_this_year.Tables("TNERACATRADINGTEMP").Rows.Count > 0 Then
                saldo_masuk = CDbl(dsSaldo_this_year.Tables("TNERACATRADINGTEMP").Rows(0).Item("SALDO"))
            End If
            '----------------------------------- SALDO KAS ---------------------------------
            sSQL = "SELECT IFNULL(SUM(T2.AKHIR),0) AS SALDO FROM(" & vbCrLf
            ' DEBET or KREDIT is chosen by the account's SALDO_NORMAL, not by the side of the
            ' entry: 0 puts SUM(JUMLAH) in DEBET, 1 puts it in KREDIT, and any other value puts it
            ' in neither. This branch matches the account on the TKASA header and the next matches
            ' it on TKASB lines. Both use the same sign rule, so the two appearances add together.
            sSQL = sSQL & "SELECT T1.DEBET-T1.KREDIT AS AKHIR FROM (SELECT A.PERKIRAAN,MPERKIRAAN.KET,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,0 AS AWAL,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN SUM(B.JUMLAH) ELSE 0 END AS DEBET,CASE WHEN MPERKIRAAN.SALDO_NORMAL=1 THEN SUM(B.JUMLAH) ELSE 0 END AS KREDIT FROM TKASA A INNER JOIN TKASB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPERKIRAAN ON A.PERKIRAAN=MPERKIRAAN.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND A.PERKIRAAN='" & PERKIRAAN & "' GROUP BY A.NO_FAKTUR,A.PERKIRAAN,MPERKIRAAN.KET,A.REF,A.TGL,MPERKIRAAN.SALDO_NORMAL) T1" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT T1.DEBET-T1.KREDIT AS AKHIR FROM (SELECT B.PERKIRAAN,MPERKIRAAN.KET,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,0 AS AWAL,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN SUM(B.JUMLAH) ELSE 0 END AS DEBET,CASE WHEN MPERKIRAAN.SALDO_NORMAL=1 THEN SUM(B.JUMLAH) ELSE 0 END AS KREDIT FROM TKASA A INNER JOIN TKASB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPERKIRAAN ON B.PERKIRAAN=MPERKIRAAN.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND B.PERKIRAAN='" & PERKIRAAN & "' GROUP BY A.NO_FAKTUR,A.PERKIRAAN,MPERKIRAAN.KET,A.REF,A.TGL,MPERKIRAAN.SALDO_NORMAL) T1" & vbCrLf
            sSQL = sSQL & ") T2 " & vbCrLf

            Dim dsSaldo_kas As New DataSet
            dsSaldo_kas = GetDataSet("TNERACATRADINGTEMP", sSQL)

            If dsSaldo_kas.Tables("TNERACATRADINGTEMP").Rows.Count > 0 Then
                saldo_mutasi_keluar = CDbl(dsSaldo_kas.Tables("TNERACATRADINGTEMP").Rows(0).Item("SALDO"))
            End If

            '----------------------------------- JURNAL UMUM ---------------------------------
            sSQL = "SELECT IFNULL(SUM(B.DEBET-B.KREDIT),0) AS SALDO " & _
                "FROM TJURNALUMUMA A INNER JOIN TJURNALUMUMB B ON A.VOUCHER=B.VOUCHER " & _
                "INNER JOIN MPERKIRAAN ON B.PERKIRAAN=MPERKIRAAN.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND B.PERKIRAAN='" & PERKIRAAN & "' " & vbCrLf
            Dim dsJurnal As New DataSet
            dsJurnal = GetDataSet("TNERACATRADINGTEMP", sSQL)

            Dim saldo_jurnal As Double = 0
            If dsJurnal.Tables("TNERACATRADINGTEMP").Rows.Count > 0 Then
                saldo_jurnal = CDbl(dsJurnal.Tables("TNERACATRADINGTEMP").Rows(0).Item("SALDO"))
            End If
            '----------------------------------- BIAYA FIXED ---------------------------------
            sSQL = "SELECT IFNULL(SUM(T2.AKHIR),0) AS SALDO FROM(" & vbCrLf
            ' The ACC_DB side uses BIAYA and the ACC_CR side uses NILAI_BUKU, each signed by that
            ' account's SALDO_NORMAL as in the cash query. The year filter is on B.PERIOD, not on
            ' a transaction date.
            sSQL = sSQL & "SELECT T1.*,T1.DEBET-T1.KREDIT AS AKHIR FROM (SELECT ACC_DB AS PERKIRAAN,MPERKIRAAN.KET,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,0 AS AWAL,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN B.BIAYA ELSE 0 END AS DEBET,CASE WHEN MPERKIRAAN.SALDO_NORMAL=1 THEN B.BIAYA ELSE 0 END AS KREDIT FROM TFIXEDULANGA A INNER JOIN TFIXEDULANGB B ON A.KODE=B.KODE INNER JOIN MPERKIRAAN ON A.ACC_DB=MPERKIRAAN.KODE WHERE YEAR(B.PERIOD)='" & Now.Year & "' AND A.ACC_DB='" & PERKIRAAN & "') T1" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT T1.*,T1.DEBET-T1.KREDIT AS AKHIR FROM (SELECT ACC_CR AS PERKIRAAN,MPERKIRAAN.KET,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,0 AS AWAL,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN B.NILAI_BUKU ELSE 0 END AS DEBET,CASE WHEN MPERKIRAAN.SALDO_NORMAL=1 THEN B.NILAI_BUKU ELSE 0 END AS KREDIT FROM TFIXEDULANGA A INNER JOIN TFIXEDULANGB B ON A.KODE=B.KODE INNER JOIN MPERKIRAAN ON A.ACC_CR=MPERKIRAAN.KODE WHERE YEAR(B.PERIOD)='" & Now.Year & "' AND A.ACC_CR='" & PERKIRAAN & "') T1" & vbCrLf
            sSQL = sSQL & ") T2 " & vbCrLf

            Dim dsFixed As New DataSet
            dsFixed = GetDataSet("TNERACATRADINGTEMP", sSQL)

            Dim saldo_biaya_fixed As Double = 0

            If dsFixed.Tables("TNERACATRADINGTEMP").Rows.Count > 0 Then
                saldo_biaya_fixed = CDbl(dsFixed.Tables("TNERACATRADINGTEMP").Rows(0).Item("SALDO"))
            End If
            ' Every part is debit minus credit whatever the account's normal side, so a
            ' credit-normal account such as a payable comes out negative. Example: opening
            ' 10,000,000, temp rows 2,500,000, cash -500,000, journal 0 and fixed 0 give
            ' 12,000,000. The caller then subtracts PLAFON.
            total_saldo_efektif = saldo_saldo + saldo_masuk + saldo_mutasi_keluar + saldo_jurnal + saldo_biaya_fixed
            Return total_saldo_efektif
        Catch ex As Exception
            ' The exception text is not shown. The caller then stores 0 minus PLAFON as the row's
            ' balance.
            MsgBox("Error Function HitungSaldoEfektif")
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' SALDO REALTIME: recalculates from live transactions, stores the balance minus PLAFON on the
    ''' focused row, reloads, and hides the panel.
    ''' </summary>
    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        ' The new-item row has no RECNUM yet, so there is nothing to update and the panel is only
        ' hidden.
        If GridView6.IsNewItemRow(GridView6.FocusedRowHandle) = True Then
            GroupControl1.Visible = False : Exit Sub
        End If
        Dim PERKIRAAN As String = GridView6.GetRowCellValue(GridView6.FocusedRowHandle, "PERKIRAAN").ToString
        ' CType of a DBNull cell throws, so a PLAFON left empty in the database stops here. Rows
        ' added through the prompt start at 0.
        Dim PLAFON As Double = CType(GridView6.GetRowCellValue(GridView6.FocusedRowHandle, "PLAFON"), Double)
        Dim SALDO_EFEKTIF As Double = HitungSaldoEfektif(PERKIRAAN)

        ' SALDO_EFEKTIF - PLAFON is joined into the SQL in invariant figures, so a fraction
        ' keeps its decimal point on any machine. Example: a balance of 12,000,000 and a limit
        ' of 5,000,000 store 7,000,000.
        sSQL = "UPDATE MONITOR_SALDO SET SALDO=" & (SALDO_EFEKTIF - PLAFON).ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE RECNUM='" & MySqlHelper.EscapeString(GridView6.GetRowCellValue(GridView6.FocusedRowHandle, "RECNUM").ToString) & "' "
        ExecuteSQL(sSQL)
        RefreshGrid()
        Me.GroupControl1.Visible = False
    End Sub

    ''' <summary>
    ''' POSTING TERAKHIR: builds the same sum as the realtime path, but takes this year's movement
    ''' from the TNERACATRADING table, so it reflects whatever has been posted there.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Dim PERKIRAAN As String = GridView6.GetRowCellValue(GridView6.FocusedRowHandle, "PERKIRAAN").ToString
        Dim PLAFON As Double = CType(GridView6.GetRowCellValue(GridView6.FocusedRowHandle, "PLAFON"), Double)
        ' Escaped once here, so every query below uses the escaped code.
        PERKIRAAN = MySqlHelper.EscapeString(PERKIRAAN)
        Dim saldo_efektif As Double = 0

        Dim SALDO As Double = 0
        Dim SALDO1 As Double = 0
        Dim SALDO2 As Double = 0
        Dim SALDO3 As Double = 0
        Dim SALDO4 As Double = 0

        'HITUNG SALDO MASA LALU
        sSQL = "SELECT IFNULL(SUM(DEBET-KREDIT),0) AS SALDO FROM TNERACASALDO WHERE PERKIRAAN='" & PERKIRAAN & "'"
        Dim dsSaldo As New DataSet
        dsSaldo = GetDataSet("TNERACATRADINGTEMP", sSQL)

        If dsSaldo.Tables("TNERACATRADINGTEMP").Rows.Count > 0 Then
            SALDO = CDbl(dsSaldo.Tables("TNERACATRADINGTEMP").Rows(0).Item("SALDO"))
        End If
        'HITUNG TRANSAKSI DI TAHUN BERJALAN
        sSQL = "SELECT IFNULL(SUM(DEBET-KREDIT),0) AS SALDO FROM TNERACATRADING WHERE PERKIRAAN='" & PERKIRAAN & "' AND YEAR(TGL)='" & Now.Year & "' "
        Dim dsSaldo1 As New DataSet
        dsSaldo1 = GetDataSet("TNERACATRADINGTEMP", sSQL)

        If dsSaldo1.Tables("TNERACATRADINGTEMP").Rows.Count > 0 Then
            SALDO1 = CDbl(dsSaldo1.Tables("TNERACATRADINGTEMP").Rows(0).Item("SALDO"))
        End If

        '----------------------------------- SALDO KAS ---------------------------------
        sSQL = "SELECT IFNULL(SUM(T2.AKHIR),0) AS SALDO FROM(" & vbCrLf
        sSQL = sSQL & "SELECT T1.DEBET-T1.KREDIT AS AKHIR FROM (SELECT A.PERKIRAAN,MPERKIRAAN.KET,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,0 AS AWAL,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN SUM(B.JUMLAH) ELSE 0 END AS DEBET,CASE WHEN MPERKIRAAN.SALDO_NORMAL=1 THEN SUM(B.JUMLAH) ELSE 0 END AS KREDIT FROM TKASA A INNER JOIN TKASB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPERKIRAAN ON A.PERKIRAAN=MPERKIRAAN.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND A.PERKIRAAN='" & PERKIRAAN & "' GROUP BY A.NO_FAKTUR,A.PERKIRAAN,MPERKIRAAN.KET,A.REF,A.TGL,MPERKIRAAN.SALDO_NORMAL) T1" & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf
        sSQL = sSQL & "SELECT T1.DEBET-T1.KREDIT AS AKHIR FROM (SELECT B.PERKIRAAN,MPERKIRAAN.KET,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,0 AS AWAL,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN SUM(B.JUMLAH) ELSE 0 END AS DEBET,CASE WHEN MPERKIRAAN.SALDO_NORMAL=1 THEN SUM(B.JUMLAH) ELSE 0 END AS KREDIT FROM TKASA A INNER JOIN TKASB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPERKIRAAN ON B.PERKIRAAN=MPERKIRAAN.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND B.PERKIRAAN='" & PERKIRAAN & "' GROUP BY A.NO_FAKTUR,A.PERKIRAAN,MPERKIRAAN.KET,A.REF,A.TGL,MPERKIRAAN.SALDO_NORMAL) T1" & vbCrLf
        sSQL = sSQL & ") T2 " & vbCrLf

        Dim dsSaldo_kas As New DataSet
        dsSaldo_kas = GetDataSet("TNERACATRADINGTEMP", sSQL)

        If dsSaldo_kas.Tables("TNERACATRADINGTEMP").Rows.Count > 0 Then
            SALDO2 = CDbl(dsSaldo_kas.Tables("TNERACATRADINGTEMP").Rows(0).Item("SALDO"))
        End If
        '----------------------------------- JURNAL UMUM ---------------------------------
        sSQL = "SELECT IFNULL(SUM(B.DEBET-B.KREDIT),0) AS SALDO " & _
            "FROM TJURNALUMUMA A INNER JOIN TJURNALUMUMB B ON A.VOUCHER=B.VOUCHER " & _
            "INNER JOIN MPERKIRAAN ON B.PERKIRAAN=MPERKIRAAN.KODE WHERE YEAR(A.TGL)='" & Now.Year & "' AND B.PERKIRAAN='" & PERKIRAAN & "' " & vbCrLf
        Dim dsJurnal As New DataSet
        dsJurnal = GetDataSet("TNERACATRADINGTEMP", sSQL)

        If dsJurnal.Tables("TNERACATRADINGTEMP").Rows.Count > 0 Then
            SALDO3 = CDbl(dsJurnal.Tables("TNERACATRADINGTEMP").Rows(0).Item("SALDO"))
        End If
        '----------------------------------- BIAYA FIXED ---------------------------------
        sSQL = "SELECT IFNULL(SUM(T2.AKHIR),0) AS SALDO FROM(" & vbCrLf
        sSQL = sSQL & "SELECT T1.*,T1.DEBET-T1.KREDIT AS AKHIR FROM (SELECT ACC_DB AS PERKIRAAN,MPERKIRAAN.KET,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,0 AS AWAL,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN B.BIAYA ELSE 0 END AS DEBET,CASE WHEN MPERKIRAAN.SALDO_NORMAL=1 THEN B.BIAYA ELSE 0 END AS KREDIT FROM TFIXEDULANGA A INNER JOIN TFIXEDULANGB B ON A.KODE=B.KODE INNER JOIN MPERKIRAAN ON A.ACC_DB=MPERKIRAAN.KODE WHERE YEAR(B.PERIOD)='" & Now.Year & "' AND A.ACC_DB='" & PERKIRAAN & "') T1" & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf
        sSQL = sSQL & "SELECT T1.*,T1.DEBET-T1.KREDIT AS AKHIR FROM (SELECT ACC_CR AS PERKIRAAN,MPERKIRAAN.KET,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,0 AS AWAL,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN B.NILAI_BUKU ELSE 0 END AS DEBET,CASE WHEN MPERKIRAAN.SALDO_NORMAL=1 THEN B.NILAI_BUKU ELSE 0 END AS KREDIT FROM TFIXEDULANGA A INNER JOIN TFIXEDULANGB B ON A.KODE=B.KODE INNER JOIN MPERKIRAAN ON A.ACC_CR=MPERKIRAAN.KODE WHERE YEAR(B.PERIOD)='" & Now.Year & "' AND A.ACC_CR='" & PERKIRAAN & "') T1" & vbCrLf
        sSQL = sSQL & ") T2 " & vbCrLf

        Dim dsFixed As New DataSet
        dsFixed = GetDataSet("TNERACATRADINGTEMP", sSQL)

        If dsFixed.Tables("TNERACATRADINGTEMP").Rows.Count > 0 Then
            SALDO4 = CDbl(dsFixed.Tables("TNERACATRADINGTEMP").Rows(0).Item("SALDO"))
        End If
        ' Example: opening 10,000,000, posted 2,000,000, cash -500,000, journal 0 and fixed 0 give
        ' 11,500,000. PLAFON is subtracted in the UPDATE below.
        saldo_efektif = SALDO + SALDO1 + SALDO2 + SALDO3 + SALDO4

        sSQL = "UPDATE MONITOR_SALDO SET SALDO=" & (saldo_efektif - PLAFON).ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE RECNUM='" & MySqlHelper.EscapeString(GridView6.GetRowCellValue(GridView6.FocusedRowHandle, "RECNUM").ToString) & "' "
        ExecuteSQL(sSQL)
        RefreshGrid()
        Me.GroupControl1.Visible = False
    End Sub
End Class
