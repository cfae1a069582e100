' Builds a profit/loss report for service returns. NewCreateTempTable empties the LTRLABARUGI work
' table and refills it with rows selected from the service-return tables, filtered by the form's
' inputs. SimpleButton1_Click calls it first, optionally scales the amounts by a system
' percentage, then opens a report template over the refilled table. Because the table is emptied
' on every run, each click starts from fresh rows, and the report only sees what the last run
' inserted.
Imports DevExpress.XtraReports.UI
Imports System.Runtime.Serialization.Formatters.Binary
Imports DevExpress.XtraPrinting
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors

Partial Public Class frmLapLabaRugiService
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Fills LTRLABARUGI in up to two passes: tracking '2' rows always, and tracking '3' rows only
    ''' when CheckEdit1 is checked. Both passes apply the same filter rules, but the second pass
    ''' sorts by item group name instead of the grouping picked in rgTotal.
    ''' </summary>
    Private Sub NewCreateTempTable()
        Try
            Dim sField As String = "MPELANGGAN.NAMA"
            Dim sField1 As String = "MSUPPLIER.NAMA"
            ' Picks the SQL expression that becomes SORT1, the report's grouping key, from the
            ' rgTotal choice. sField1 is set here but is not read later in this method.
            Select Case rgTotal.SelectedIndex
                Case 0
                    sField = "MPELANGGAN.NAMA"
                    sField1 = "MSUPPLIER.NAMA"
                Case 1
                    sField = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=A.PELANGGAN LIMIT 1)"
                    sField1 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=A.PELANGGAN LIMIT 1)"
                Case 2
                    sField = "CONCAT(A.SALESMAN,' - ',(SELECT NAMA FROM MSALESMAN WHERE KODE=A.SALESMAN))"
                    sField1 = "''"
                Case 3
                    sField = "A.NO_FAKTUR"
                    sField1 = "A.NO_FAKTUR"
                Case 4
                    sField = "A.REF"
                    sField1 = "A.REF"
                Case 5
                    sField = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
                    sField1 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
            End Select

            'DETIL TRANSAKSI--------------------------------------------------------------------------------------
            ExecuteSQL("DELETE FROM LTRLABARUGI")

            sSQL = "INSERT INTO LTRLABARUGI(SORT1,BUKTI,REF,TGL,RELASI,NRELASI,SALESMAN,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,DISC,TOTAL,RECNUM,SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL,TRACKING,RETUR_KET)" & vbCrLf
            ' The column list includes the refund and return columns, so it matches the SELECT
            ' below, which fills them with empty text or 0.
            sSQL = "INSERT INTO LTRLABARUGI(SORT1,BUKTI,REF,TGL,RELASI,NRELASI,SALESMAN,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,DISC,TOTAL,RECNUM,SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL,TRACKING,REFUND_KET,REFUND_BELI,REFUND_JUAL,RETUR_KET,RETUR)" & vbCrLf
            ' SORT1 takes the chosen grouping expression unless that expression mentions SALESMAN.
            ' LABA_RUGI is TOTAL minus HPP, with a missing HPP counted as 0. For example, TOTAL
            ' 150000 with HPP 100000 gives 50000, and with HPP NULL gives 150000. DETIL is 'Y'
            ' only when the first cboDetil entry is selected.
            sSQL &= "SELECT " & IIf(sField.Contains("SALESMAN"), "", sField) & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,'' AS SALESMAN," &
                        "C.KLP,C.KODE,C.NAMA,C.GD,C.QTY,C.SATUAN,C.HARGA,0 AS DISC,C.TOTAL,C.RECNUM,'' AS SN,C.TOTAL AS HARGA_SN,IFNULL(C.HPP,0) AS HPP_SN,C.TOTAL-IFNULL(C.HPP,0) AS LABA_RUGI," &
                        "'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TPENGEMBALIANSERVICEA A" & vbCrLf
            sSQL &= "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL &= "INNER JOIN TPENGEMBALIANSERVICEB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL &= "INNER JOIN TPENGEMBALIANSERVICEC C ON B.RECNUM=C.RECNUM_SN" & vbCrLf
            sSQL &= "INNER JOIN MBARANG Z ON C.KLP=Z.KLP AND C.KODE=Z.KODE" & vbCrLf
            sSQL &= "WHERE C.TRACKING='2'" & vbCrLf
            ' BETWEEN includes both ends, and DATE() drops the time part, so every row on the end
            ' date is included.
            sSQL &= "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            If txtPelanggan_d.Text <> "" Then
                sSQL &= "AND A.PELANGGAN='" & SqlText(txtPelanggan_d.Text) & "' " & vbCrLf
            End If
            If txtSalesman.Text <> "" Then
            End If
            If txtGD.Text <> "" Then
                sSQL &= "AND C.GD='" & SqlText(txtGD.Text) & "' " & vbCrLf
            End If
            ' One invoice number gives an exact match, and two give an inclusive range. If only
            ' the end field is filled, no invoice filter is added.
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL &= "AND A.NO_FAKTUR='" & SqlText(txtFaktur_d.Text) & "' " & vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                sSQL &= "AND A.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "' " & vbCrLf
            End If
            ' Part-number filter. A single start value containing % becomes a LIKE pattern,
            ' otherwise an exact match. When both fields are empty, no filter is added. In every
            ' other case, a % in the start value still gives a LIKE on the start value alone,
            ' ignoring the end. Without a %, it becomes BETWEEN start and end, so filling only the
            ' end gives BETWEEN '' and that value. These fragments start with a space, so they
            ' stay separate from the next clause even without a line break.
            If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                If txtPN_d.Text.Contains("%") Then
                    sSQL &= " AND Z.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                Else
                    sSQL &= " AND Z.PN='" & SqlText(txtPN_d.Text) & "' "
                End If
            ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
            Else
                If txtPN_d.Text.Contains("%") Then
                    sSQL &= " AND Z.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                Else
                    sSQL &= " AND Z.PN BETWEEN '" & SqlText(txtPN_d.Text) & "' AND '" & SqlText(txtPN_s.Text) & "' " & vbCrLf
                End If
            End If
            ' An item code filters on group plus code exactly. A group alone looks up that group's
            ' INISIAL and keeps every group whose INISIAL starts with it. For example, INISIAL
            ' 'AB' also matches groups with 'ABC'.
            If txtKodeBarang.Text <> "" Then
                sSQL &= "AND C.KLP='" & SqlText(txtKlpBarang.Text) & "' AND C.KODE='" & SqlText(txtKodeBarang.Text) & "' " & vbCrLf
            ElseIf txtKlpBarang.Text <> "" Then
                Dim cINISIAL = BELREVEX.CELLULAR.GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString()
                sSQL &= "AND C.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlText(cINISIAL) & "%')" & vbCrLf
            End If

            ' With chkKecuali checked, rows whose REF contains the text anywhere are excluded, and
            ' txtRef_s is ignored. Otherwise REF is matched exactly or as an inclusive range. An
            ' end value alone adds nothing.
            If chkKecuali.Checked = True Then
                If txtRef.Text <> "" Then
                    sSQL &= " AND A.REF NOT LIKE '%" & SqlText(txtRef.Text) & "%' " & vbCrLf
                End If
            Else
                If txtRef.Text <> "" And txtRef_s.Text = "" Then
                    sSQL &= " AND A.REF='" & SqlText(txtRef.Text) & "' " & vbCrLf
                ElseIf txtRef.Text <> "" And txtRef_s.Text <> "" Then
                    sSQL &= " AND A.REF BETWEEN '" & SqlText(txtRef.Text) & "' AND '" & SqlText(txtRef_s.Text) & "' " & vbCrLf
                End If
            End If
            ' The first insert runs before the refund pass is built. If the second statement
            ' fails, the tracking '2' rows stay in the table and only the message is shown.
            ExecuteSQL(sSQL)

            'REFUND PEMBELIAN SERVICE
            If CheckEdit1.Checked = True Then
                ' Refund pass: same joins and filters as above, but it reads rows with TRACKING
                ' '3' and tags them '3'.
                sSQL = "INSERT INTO LTRLABARUGI(SORT1,BUKTI,REF,TGL,RELASI,NRELASI,SALESMAN,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,DISC,TOTAL,RECNUM,SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL,TRACKING,REFUND_KET,REFUND_BELI,REFUND_JUAL,RETUR_KET,RETUR)" & vbCrLf

                ' SORT1 here is the item group name looked up from MKLPBARANG, regardless of the
                ' rgTotal choice.
                sSQL &= "SELECT (SELECT NAMA FROM MKLPBARANG WHERE KODE=C.KLP) AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,'' AS SALESMAN," &
                            "C.KLP,C.KODE,C.NAMA,C.GD,C.QTY,C.SATUAN,C.HARGA,0 AS DISC,C.TOTAL,C.RECNUM,'' AS SN,C.TOTAL AS HARGA_SN,IFNULL(C.HPP,0) AS HPP_SN,C.TOTAL-IFNULL(C.HPP,0) AS LABA_RUGI," &
                            "'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'3' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TPENGEMBALIANSERVICEA A" & vbCrLf
                sSQL &= "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                sSQL &= "INNER JOIN TPENGEMBALIANSERVICEB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                sSQL &= "INNER JOIN TPENGEMBALIANSERVICEC C ON B.RECNUM=C.RECNUM_SN" & vbCrLf
                sSQL &= "INNER JOIN MBARANG Z ON C.KLP=Z.KLP AND C.KODE=Z.KODE" & vbCrLf
                sSQL &= "WHERE C.TRACKING='3'" & vbCrLf
                sSQL &= "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                If txtPelanggan_d.Text <> "" Then
                    sSQL &= "AND A.PELANGGAN='" & SqlText(txtPelanggan_d.Text) & "' " & vbCrLf
                End If
                If txtSalesman.Text <> "" Then
                End If
                If txtGD.Text <> "" Then
                    sSQL &= "AND C.GD='" & SqlText(txtGD.Text) & "' " & vbCrLf
                End If
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    sSQL &= "AND A.NO_FAKTUR='" & SqlText(txtFaktur_d.Text) & "' " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL &= "AND A.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "' " & vbCrLf
                End If
                If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                    If txtPN_d.Text.Contains("%") Then
                        sSQL &= " AND Z.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                    Else
                        sSQL &= " AND Z.PN='" & SqlText(txtPN_d.Text) & "' "
                    End If
                ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
                Else
                    If txtPN_d.Text.Contains("%") Then
                        sSQL &= " AND Z.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                    Else
                        sSQL &= " AND Z.PN BETWEEN '" & SqlText(txtPN_d.Text) & "' AND '" & SqlText(txtPN_s.Text) & "' " & vbCrLf
                    End If
                End If
                If txtKodeBarang.Text <> "" Then
                    sSQL &= "AND C.KLP='" & SqlText(txtKlpBarang.Text) & "' AND C.KODE='" & SqlText(txtKodeBarang.Text) & "' " & vbCrLf
                ElseIf txtKlpBarang.Text <> "" Then
                    Dim cINISIAL = BELREVEX.CELLULAR.GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString()
                    sSQL &= "AND C.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlText(cINISIAL) & "%')" & vbCrLf
                End If

                If chkKecuali.Checked = True Then
                    If txtRef.Text <> "" Then
                        sSQL &= " AND A.REF NOT LIKE '%" & SqlText(txtRef.Text) & "%' " & vbCrLf
                    End If
                Else
                    If txtRef.Text <> "" And txtRef_s.Text = "" Then
                        sSQL &= " AND A.REF='" & SqlText(txtRef.Text) & "' " & vbCrLf
                    ElseIf txtRef.Text <> "" And txtRef_s.Text <> "" Then
                        sSQL &= " AND A.REF BETWEEN '" & SqlText(txtRef.Text) & "' AND '" & SqlText(txtRef_s.Text) & "' " & vbCrLf
                    End If
                End If
                ExecuteSQL(sSQL)
            End If

        Catch ex As Exception
            ' Errors from either insert are only shown in a message box. The caller goes on to
            ' open the report with whatever rows were inserted.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The work table is rebuilt before any scaling or report call, so the percentage update below
    ''' applies once to fresh rows instead of stacking on earlier runs.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim sSQLWhere As String = ""
        frmProgress2.Show()
        NewCreateTempTable()

        'WHERE CLAUSE GROUP PER BUKTI--------------------------------------------------------
        If CheckEdit3.Checked = True Then
            sSQLWhere = "[LABA_RUGI]<0 "
            If cboHargaNol.SelectedIndex = 1 Then
                sSQLWhere += "AND [HPP_SN]=0 "
            End If
        Else
            If cboHargaNol.SelectedIndex = 1 Then
                sSQLWhere += "[HPP_SN]=0 "
            End If
        End If

        Dim dHarga As Double = 0
        Dim dHPP As Double = 0
        Dim dLabaRugi As Double = 0

        ' PERSEN_TOTAL_LR scales the selling amount, HPP and profit by a percentage. The integer
        ' is written into the SQL as a fraction. For example, 80 becomes *(80/100), and "/" in the
        ' MySQL-style SQL used here gives 0.8, so a LABA_RUGI of 50000 becomes 40000. A value of 0
        ' or less leaves the amounts unchanged.
        Dim iPLR As Integer = GetFieldValue("MSYSTEM", "", "PERSEN_TOTAL_LR", "")
        If iPLR > 0 Then
            sSQL = "UPDATE LTRLABARUGI SET HARGA_SN=HARGA_SN*(" & iPLR & "/100),HPP_SN=HPP_SN*(" & iPLR & "/100),LABA_RUGI=LABA_RUGI*(" & iPLR & "/100)"
            ExecuteSQL(sSQL)
        End If
        ' Params and Values pair up by position. RangeTgl gets text like "01/03/2024 -
        ' 31/03/2024", and NamaPerusahaan gets the company name from MSYSTEM.
        Dim Params() As String = {"RangeTgl", "NamaPerusahaan"}
        Dim Values() As String = {Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString()}

        ' LR_HARGA_UNIT "0" selects the per-document template. Any other value selects the
        ' item-detail template, whose file name gets a "p" suffix when the first paper type is
        ' chosen. For example, that choice opens LLabaRugiSTDp.repx. The cboSN choice is passed as
        ' False only for its first entry.
        If GetFieldValue("MSYSTEM", "", "LR_HARGA_UNIT", "").ToString() = "0" Then
            'LAPORAN PER BUKTI--------------------------------------------------------
            ShowReportRibbon(Application.StartupPath & "\Report\LLabaRugiSTDwh.repx", sSQLWhere, Params, Values, "Print Laba/Rugi", False, IIf(cboSN.SelectedIndex = 0, False, True), "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)
        Else
            'LAPORAN DETIL ITEM PER BUKTI--------------------------------------------------------
            ShowReportRibbon(Application.StartupPath & "\Report\LLabaRugiSTD" & IIf(cboTipeKertas.SelectedIndex = 0, "p", "") & ".repx", sSQLWhere, Params, Values, "Print Laba/Rugi", False, IIf(cboSN.SelectedIndex = 0, False, True), "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Escape closes the form.
    ''' </summary>
    Private Sub frmLapLabaRugiService_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

End Class
