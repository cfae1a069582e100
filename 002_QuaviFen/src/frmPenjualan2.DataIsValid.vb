' Validates a sales invoice form before it is saved. It checks the customer, salesman, branch and
' date fields against master tables, and for new invoices it also checks the customer's unpaid and
' overdue invoices and credit limit against settings read from MSYSTEM. DataIsValid runs the
' checks in a fixed order and returns False at the first failure, usually after a message and a
' focus change. The credit checks can instead open frmAuthorized and return False. They also read
' and change the form-level flags bAuthorized, bJatuhTempo and bJatuhTempo2, which persist between
' calls. SqlEscape prepares every user-typed value before it is placed into the SQL text.
Imports BELREVEX.CELLULAR

Partial Public Class frmPenjualan2
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns True only when every check passes. Each failure shows a message, usually moves focus
    ''' to the offending control, and returns immediately, so later checks are not reached. Any
    ''' exception is shown in a message box, and control then runs off the end of the function, so
    ''' the result is the Boolean default False.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try

            ' In trial mode the save is refused once TJUALA already holds more than 1500 invoice
            ' numbers. For example, a count of 1500 still passes, but a count of 1501 blocks every
            ' further save, new or edited.
            If bTrial = True Then
                sSQL = "SELECT COUNT(NO_FAKTUR) AS JUMLAH FROM TJUALA"
                Dim dS As New DataSet
                dS = GetDataSet("TJUALA", sSQL)
                If CDbl(dS.Tables("TJUALA").Rows(0).Item("JUMLAH")) > 1500 Then
                    MsgBox("Ini adalah program trial. Semua transaksi hanya dibatasi sampai 1500 transaksi saja.", MsgBoxStyle.OkOnly)
                    Return False
                End If
            End If
            ' The customer code must be non-empty and must exist as a KODE in MPELANGGAN. Only
            ' after both hold are the customer-specific checks below run.
            If txtPelanggan.Text = "" Then
                MsgBox("Pelanggan tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtPelanggan.Focus()
                Return False
            ElseIf Not bValidFieldValue("MPELANGGAN", "KODE='" & SqlEscape(txtPelanggan.Text) & "'") Then
                MsgBox("Salah pengisian di kolom Pelanggan.", MsgBoxStyle.Information, "Pesan")
                txtPelanggan.Focus()
                Return False
            Else
                ' Applies to new invoices only. The inner query sums payments plus discounts per
                ' invoice from TPenerimaanB, using IFNULL so that invoices with no receipts count
                ' as 0 paid. It keeps invoices that still have a balance and are at least
                ' BATAS_LUNAS_FAKTUR days old. For example, with a limit of 30, an invoice dated
                ' 30 days ago with any unpaid amount blocks the save. A setting of 0 or less
                ' disables the check.
                If Not bEdit Then
                    Dim iBatasLunasFaktur As Integer
                    iBatasLunasFaktur = CInt(GetFieldValue("MSYSTEM", "", "BATAS_LUNAS_FAKTUR", ""))
                    If iBatasLunasFaktur > 0 Then
                        sSQL = "SELECT T1.* FROM(SELECT DISTINCT A.NO_FAKTUR,A.TGL,A.NETTO,SUM(IFNULL(B.BAYAR,0))+SUM(IFNULL(B.DISC,0)) AS BAYAR FROM TJualA A LEFT JOIN TPenerimaanB B ON A.NO_FAKTUR=B.NO_FAKTUR " _
                            & "WHERE A.PELANGGAN='" & SqlEscape(txtPelanggan.Text) & "' " & vbCrLf _
                            & "GROUP BY A.NO_FAKTUR,A.TGL,A.NETTO) T1 WHERE (T1.NETTO-T1.BAYAR)>0 AND DATEDIFF(DATE(NOW()),T1.TGL)>=" & iBatasLunasFaktur & " " & vbCrLf

                        Dim dS As New DataSet
                        dS = GetDataSet("JUAL", sSQL)
                        If dS.Tables("JUAL").Rows.Count > 0 Then
                            ' Only the first offending invoice number is named in the message,
                            ' even when several rows match.
                            MsgBox("Tidak bisa simpan karena No Faktur " & dS.Tables("JUAL").Rows(0).Item("NO_FAKTUR").ToString & " sudah lebih dari " & iBatasLunasFaktur & " hari dan belum lunas.", MsgBoxStyle.Information)
                            Return False
                        End If
                    End If
                End If

                ' For new invoices, a customer listed in MBLACKLIST with JFORM='1' is refused. The
                ' test is the reverse of the lookup above: here a match fails validation.
                If Not bEdit Then
                    If bValidFieldValue("MBLACKLIST", "JFORM='1' AND KODE='" & SqlEscape(txtPelanggan.Text) & "'") Then
                        MsgBox(txtNamaPelanggan.Text & " tidak dapat order penjualan karena terdaftar di blacklist Pelanggan", MsgBoxStyle.Information)
                        txtPelanggan.Focus()
                        Return False
                    End If
                End If
            End If

            ' The salesman code must be non-empty and must exist in MSALESMAN.
            If txtSalesman.Text = "" Then
                MsgBox("Salesman tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtSalesman.Focus()
                Return False
            ElseIf Not bValidFieldValue("MSALESMAN", "KODE='" & SqlEscape(txtSalesman.Text) & "'") Then
                MsgBox("Salah pengisian di kolom Salesman.", MsgBoxStyle.Information, "Pesan")
                txtSalesman.Focus()
                Return False
            End If
            ' The branch field is checked only when bAdaToko is set. The value in sTokoPusat is
            ' accepted without a lookup, and any other code must exist in MCABANG.
            If bAdaToko = True Then
                If txtToko.Text = "" Then
                    MsgBox("Cabang tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                    txtToko.Focus()
                    Return False
                ElseIf txtToko.Text <> sTokoPusat Then
                    If Not bValidFieldValue("MCABANG", "KODE='" & SqlEscape(txtToko.Text) & "'") Then
                        MsgBox("Salah pengisian di kolom toko.", MsgBoxStyle.Information, "Pesan")
                        txtToko.Focus()
                        Return False
                    End If
                End If
            End If

            ' Formatting and re-parsing the picked date drops its time of day. Today's date
            ' therefore compares as midnight and passes, while any later date is greater than Now
            ' and is refused.
            If CDate(dtTgl.DateTime.ToString("yyyy/M/dd")) > Now Then
                MsgBox("Invalid Periode. Tanggal tidak bisa lebih besar dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                dtTgl.Focus()
                Return False
            End If
            ' MUNDUR_TGL controls how far back the invoice date may go. Both branches lower it by
            ' one before comparing, so the value is the number of allowed days plus one. New
            ' invoices are measured from Now, and edited ones from the invoice's stored TGL_INPUT.
            ' A value of 0 or less skips the date-back check entirely.
            Dim iMundur As Integer = CInt(GetFieldValue("MSYSTEM", "", "MUNDUR_TGL", ""))
            ' With a setting of 1 the limit becomes 0, so any date that DateDiff counts as one or
            ' more days before the reference is refused.
            If iMundur = 1 Then
                iMundur -= 1
                If Not bEdit Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Now) > iMundur Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                Else
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, CDate(GetFieldValue("TJUALA", "NO_FAKTUR='" & SqlEscape(txtFaktur.Text) & "'", "TGL_INPUT", ""))) > iMundur Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                End If
            ElseIf iMundur > 1 Then
                ' Example: a setting of 3 becomes 2, so a date that DateDiff counts as 2 days back
                ' is accepted and one counted as 3 days back is refused. The message then reports
                ' H-2.
                iMundur -= 1
                If Not bEdit Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Now) > iMundur Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & iMundur & "hari (H-" & iMundur & "), dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                Else
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, CDate(GetFieldValue("TJUALA", "NO_FAKTUR='" & SqlEscape(txtFaktur.Text) & "'", "TGL_INPUT", ""))) > iMundur Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & iMundur & "hari (H-" & iMundur & "), dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                End If
            End If

            ' Everything from here to the end of the function runs only for new invoices. Each
            ' credit check below uses the same pattern. If the current user's level matches one of
            ' the configured AUTHORIZED levels, the user only gets an information message and the
            ' save continues. Otherwise frmAuthorized is shown and False is returned, unless
            ' bAuthorized is already True.
            If Not bEdit Then
                ' The overdue-invoice check runs only for credit sales, meaning a term greater
                ' than 0. It is skipped once bJatuhTempo has been set by an earlier pass.
                If txtTerm.Value > 0 Then
                    If bJatuhTempo = False Then
                        sSQL = "SELECT T3.TIPE,T3.RELASI,T3.NAMA AS RELASI,T3.BUKTI AS NO_FAKTUR,T3.NETTO,T3.TGL,T3.JTGL,T3.DISC FROM(" & vbCrLf _
                            & "SELECT T2.TIPE,T2.CABANG,T2.NO_FAKTUR AS BUKTI,T2.REF,T2.TGL,T2.JTGL,T2.PELANGGAN AS RELASI,(SELECT NAMA FROM MPELANGGAN WHERE KODE=T2.PELANGGAN) AS NAMA,T2.NETTO,T2.BAYAR,T2.DISC FROM (" & vbCrLf
                        sSQL += "SELECT DISTINCT 'Piutang' AS TIPE,A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.DISC,0)) AS DISC FROM TJUALA A LEFT JOIN TPENERIMAANB B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf _
                            & "WHERE A.PELANGGAN='" & SqlEscape(txtPelanggan.Text) & "'" & vbCrLf
                        sSQL += "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO " & vbCrLf
                        sSQL += ") T2" & vbCrLf
                        sSQL += ") T3" & vbCrLf
                        ' Keeps the customer's invoices whose net amount exceeds payments plus
                        ' discounts and whose due date is today or earlier. The invoice being
                        ' entered is excluded by its number.
                        sSQL += "WHERE T3.NETTO-(T3.BAYAR+T3.DISC) > 0" & vbCrLf _
                            & "AND DATE(T3.JTGL)<='" & Now.ToString(("yyyy/MM/dd")) & "' AND T3.BUKTI<>'" & SqlEscape(txtFaktur.Text) & "'" & vbCrLf
                        Dim dS As New DataSet
                        dS = GetDataSet("JUAL", sSQL)
                        If dS.Tables("JUAL").Rows.Count > 0 Then
                            ' Three flags, one per AUTHORIZED, AUTHORIZED2 and AUTHORIZED3
                            ' setting. A flag stays False when its setting is empty, so an unset
                            ' level can never match the user's iLevelUser.
                            Dim bAut(3 - 1) As Boolean
                            If GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper <> "" Then
                                bAut(0) = iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper
                            End If
                            If GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper <> "" Then
                                bAut(1) = iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper
                            End If
                            If GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper <> "" Then
                                bAut(2) = iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper
                            End If
                            ' Builds a comma-separated list of every overdue invoice number for
                            ' the message, with no separator after the last one.
                            Dim Fk As String = ""
                            For i As Integer = 0 To dS.Tables("JUAL").Rows.Count - 1
                                Fk &= dS.Tables("JUAL").Rows(i).Item("NO_FAKTUR").ToString
                                If i <> (dS.Tables("JUAL").Rows.Count - 1) Then
                                    Fk &= ", "
                                End If
                            Next
                            If bAut(0) = False And bAut(1) = False And bAut(2) = False Then
                                ' If bAuthorized is already True when this point is reached, the
                                ' approval is used up by resetting bAuthorized to False. This
                                ' check is then marked passed through bJatuhTempo. The dialog text
                                ' names only the AUTHORIZED level, even though three levels are
                                ' compared.
                                If bAuthorized = False Then
                                    frmAuthorized.lblInfo.Text = txtNamaPelanggan.Text & " masih mempunyai faktur yang sudah jatuh tempo dan belum lunas." & vbCrLf _
                                    & Fk & vbCrLf _
                                    & "Masukkan user dengan level " & GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper & " untuk melanjutkan."
                                    frmAuthorized.ShowDialog()
                                    Return False
                                Else
                                    bAuthorized = False
                                    bJatuhTempo = True
                                End If
                            Else
                                MsgBox(txtNamaPelanggan.Text & " masih mempunyai faktur yang sudah jatuh tempo dan belum lunas." & vbCrLf _
                                    & Fk & vbCrLf, MsgBoxStyle.Information, "Message")
                                ' A matching authorized user is only informed. Setting bJatuhTempo
                                ' means this check is not repeated on later calls.
                                bJatuhTempo = True
                            End If
                        End If
                    End If
                End If
                ' Second credit-sale check: counts the customer's open invoices that have a term,
                ' with no due-date filter and without excluding the current invoice. It blocks
                ' when the count reaches IJUAL. For example, with IJUAL = 5, five open term
                ' invoices trigger it and four do not. An IJUAL of 0 or less disables it.
                If txtTerm.Value > 0 Then
                    If bJatuhTempo2 = False Then
                        sSQL = "SELECT T3.TIPE,T3.RELASI,T3.NAMA AS RELASI,T3.BUKTI AS NO_FAKTUR,T3.NETTO,T3.TGL,T3.JTGL,T3.TERM,T3.DISC FROM(" & vbCrLf _
                            & "SELECT T2.TIPE,T2.CABANG,T2.NO_FAKTUR AS BUKTI,T2.REF,T2.TGL,T2.JTGL,T2.TERM,T2.PELANGGAN AS RELASI,(SELECT NAMA FROM MPELANGGAN WHERE KODE=T2.PELANGGAN) AS NAMA,T2.NETTO,T2.BAYAR,T2.DISC FROM (" & vbCrLf
                        sSQL += "SELECT DISTINCT 'Piutang' AS TIPE,A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.TERM,A.NO_FAKTUR,A.REF,A.NETTO,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.DISC,0)) AS DISC FROM TJUALA A LEFT JOIN TPENERIMAANB B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf _
                            & "WHERE A.PELANGGAN='" & SqlEscape(txtPelanggan.Text) & "'" & vbCrLf
                        sSQL += "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.TERM,A.NO_FAKTUR,A.REF,A.NETTO " & vbCrLf
                        sSQL += ") T2" & vbCrLf
                        sSQL += ") T3" & vbCrLf
                        sSQL += "WHERE T3.NETTO-(T3.BAYAR+T3.DISC)>0 AND T3.TERM>0" & vbCrLf
                        Dim dS As New DataSet
                        dS = GetDataSet("JUAL", sSQL)
                        If dS.Tables("JUAL").Rows.Count > 0 Then
                            If CInt(GetFieldValue("MSYSTEM", "", "IJUAL", "")) > 0 Then
                                If dS.Tables("JUAL").Rows.Count >= CInt(GetFieldValue("MSYSTEM", "", "IJUAL", "")) Then
                                    Dim bAut(3 - 1) As Boolean
                                    If GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper <> "" Then
                                        bAut(0) = iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper
                                    End If
                                    If GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper <> "" Then
                                        bAut(1) = iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper
                                    End If
                                    If GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper <> "" Then
                                        bAut(2) = iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper
                                    End If
                                    Dim Fk As String = ""
                                    For i As Integer = 0 To dS.Tables("JUAL").Rows.Count - 1
                                        ' Unlike the overdue list, these invoice numbers are
                                        ' separated by line breaks, one per line.
                                        Fk &= dS.Tables("JUAL").Rows(i).Item("NO_FAKTUR").ToString & vbCrLf
                                    Next
                                    If bAut(0) = False And bAut(1) = False And bAut(2) = False Then
                                        ' This check uses bJatuhTempo2 as its own passed flag. It
                                        ' still shares bAuthorized, so an approval is consumed by
                                        ' whichever check reaches its authorization step first.
                                        If bAuthorized = False Then
                                            frmAuthorized.lblInfo.Text = txtNamaPelanggan.Text & " tidak bisa order penjualan karena jumlah faktur yang outstanding sudah melebihi batas yang ditentukan." & vbCrLf _
                                            & Fk & vbCrLf _
                                            & "Masukkan user dengan level " & GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper & " untuk melanjutkan."
                                            frmAuthorized.ShowDialog()
                                            Return False
                                        Else
                                            bAuthorized = False
                                            bJatuhTempo2 = True
                                        End If
                                    Else
                                        MsgBox(txtNamaPelanggan.Text & " tidak bisa order penjualan karena jumlah faktur yang outstanding sudah melebihi batas yang ditentukan." & vbCrLf _
                                            & Fk & vbCrLf, MsgBoxStyle.Information, "Message")
                                        bJatuhTempo2 = True
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If

                ' This overdue check depends on BATAS_LUNAS_FAKTUR, not on the term, and it
                ' is skipped once bJatuhTempo is set. It therefore also runs for cash sales,
                ' and its authorized path sets bJatuhTempo.
                If bJatuhTempo = False AndAlso CInt(GetFieldValue("MSYSTEM", "", "BATAS_LUNAS_FAKTUR", "")) > 0 Then
                    ' This query is the same overdue query used above.
                    sSQL = "SELECT T3.TIPE,T3.RELASI,T3.NAMA AS RELASI,T3.BUKTI AS NO_FAKTUR,T3.NETTO,T3.TGL,T3.JTGL,T3.DISC FROM(" & vbCrLf _
                        & "SELECT T2.TIPE,T2.CABANG,T2.NO_FAKTUR AS BUKTI,T2.REF,T2.TGL,T2.JTGL,T2.PELANGGAN AS RELASI,(SELECT NAMA FROM MPELANGGAN WHERE KODE=T2.PELANGGAN) AS NAMA,T2.NETTO,T2.BAYAR,T2.DISC FROM (" & vbCrLf
                    sSQL += "SELECT DISTINCT 'Piutang' AS TIPE,A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO,SUM(IFNULL(B.BAYAR,0)) AS BAYAR,SUM(IFNULL(B.DISC,0)) AS DISC FROM TJUALA A LEFT JOIN TPENERIMAANB B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf _
                        & "WHERE A.PELANGGAN='" & SqlEscape(txtPelanggan.Text) & "'" & vbCrLf
                    sSQL += "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO " & vbCrLf
                    sSQL += ") T2" & vbCrLf
                    sSQL += ") T3" & vbCrLf
                    sSQL += "WHERE T3.NETTO-(T3.BAYAR+T3.DISC) > 0" & vbCrLf _
                        & "AND DATE(T3.JTGL)<='" & Now.ToString(("yyyy/MM/dd")) & "' AND T3.BUKTI<>'" & SqlEscape(txtFaktur.Text) & "'" & vbCrLf
                    Dim dS As New DataSet
                    dS = GetDataSet("JUAL", sSQL)
                    If dS.Tables("JUAL").Rows.Count > 0 Then
                        Dim bAut(3 - 1) As Boolean
                        If GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper <> "" Then
                            bAut(0) = iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper
                        End If
                        If GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper <> "" Then
                            bAut(1) = iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper
                        End If
                        If GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper <> "" Then
                            bAut(2) = iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper
                        End If
                        ' As in the check above, the invoice numbers are joined with commas, and
                        ' each branch below matches the earlier overdue check.
                        Dim Fk As String = ""
                        For i As Integer = 0 To dS.Tables("JUAL").Rows.Count - 1
                            Fk &= dS.Tables("JUAL").Rows(i).Item("NO_FAKTUR").ToString
                            If i <> (dS.Tables("JUAL").Rows.Count - 1) Then
                                Fk &= ", "
                            End If
                        Next
                        If bAut(0) = False And bAut(1) = False And bAut(2) = False Then
                            If bAuthorized = False Then
                                frmAuthorized.lblInfo.Text = txtNamaPelanggan.Text & " masih mempunyai faktur yang sudah jatuh tempo dan belum lunas." & vbCrLf _
                                & Fk & vbCrLf _
                                & "Masukkan user dengan level " & GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper & " untuk melanjutkan."
                                frmAuthorized.ShowDialog()
                                Return False
                            Else
                                bAuthorized = False
                                bJatuhTempo = True
                            End If
                        Else
                            MsgBox(txtNamaPelanggan.Text & " masih mempunyai faktur yang sudah jatuh tempo dan belum lunas." & vbCrLf _
                                & Fk & vbCrLf, MsgBoxStyle.Information, "Message")
                            bJatuhTempo = True
                        End If
                    End If
                End If

                If bEdit = False Then
                    ' The credit-limit check runs only when the customer's KREDIT_LIMIT is above
                    ' 0. GetPiutang supplies the customer's current receivable balance.
                    Dim dblKreditLimit As Double = CDbl(GetFieldValue("MPELANGGAN", "KODE='" & SqlEscape(txtPelanggan.Text) & "'", "KREDIT_LIMIT", ""))
                    If dblKreditLimit > 0 Then
                        Dim dblGetPiutang As Double = GetPiutang(txtPelanggan.Text)
                        ' The check triggers when nothing of the limit remains. For example, a
                        ' limit of 10,000,000 with 10,000,000 outstanding gives a remainder of 0
                        ' and requires authorization, while 9,999,999 outstanding passes.
                        If (dblKreditLimit - dblGetPiutang) <= 0 Then
                            Dim bAut(3 - 1) As Boolean
                            If GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper <> "" Then
                                bAut(0) = iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper
                            End If
                            If GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper <> "" Then
                                bAut(1) = iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper
                            End If
                            If GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper <> "" Then
                                bAut(2) = iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper
                            End If
                            If bAut(0) = False And bAut(1) = False And bAut(2) = False Then
                                If bAuthorized = False Then
                                    frmAuthorized.lblInfo.Text = "Kredit Limit sudah melebihi batas." & vbCrLf _
                                    & "Kredit Limit : " & dblKreditLimit.ToString("#,##0") & vbCrLf _
                                    & "Saldo Piutang : " & dblGetPiutang.ToString("#,##0") & vbCrLf _
                                    & "Sisa Piutang : " & (dblKreditLimit - dblGetPiutang).ToString("#,##0") & vbCrLf & vbCrLf _
                                    & "Masukkan user dengan level " & GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper & " untuk melanjutkan."
                                    frmAuthorized.ShowDialog()
                                    Return False
                                Else
                                    ' An approval here only resets bAuthorized. No flag records
                                    ' that this check passed, so the next call evaluates it again.
                                    bAuthorized = False
                                End If
                            Else
                                ' For a user at a configured level, the limit details are shown
                                ' for information only, and validation continues to return True.
                                MsgBox("Kredit Limit sudah melebihi batas." & vbCrLf _
                                & "Kredit Limit : " & dblKreditLimit.ToString("#,##0") & vbCrLf _
                                & "Saldo Piutang : " & dblGetPiutang.ToString("#,##0") & vbCrLf _
                                & "Sisa Piutang : " & (dblKreditLimit - dblGetPiutang).ToString("#,##0") & vbCrLf, MsgBoxStyle.Information, "Message")
                            End If
                        End If
                    End If
                End If
            End If
            Return True

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Function

    ''' <summary>
    ''' Doubles backslashes and single quotes so the value can sit inside a quoted SQL string
    ''' literal. Backslashes are replaced first, so the backslashes added later are not doubled
    ''' again. A Nothing value becomes an empty string.
    ''' </summary>
    Private Shared Function SqlEscape(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function
End Class
