' Handles field lookups, printing and saving for swapping a sold serial number for a replacement.
' Typing the old serial fills its invoice, item, warehouse, cost, customer and price. Typing the
' replacement serial fills its item name, and warehouse and customer codes resolve to names.
' Printing passes a permission and lock check, then shows a centred panel whose two buttons open
' the same report. The shared bEdit flag decides whether the old-serial lookup runs and whether
' SimpanData inserts or updates, and every lookup filter built from text goes through SqlText.
Imports BELREVEX

Partial Public Class frmTukarSNJual
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Escapes text for a quoted SQL literal by doubling backslashes and single quotes, so ab'c
    ''' becomes ab''c. Nothing yields an empty string, so lookups never get a null.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub txtGD2_EditValueChanged(sender As Object, e As EventArgs) Handles txtGD2.EditValueChanged
        ' Takes the NAMA column of the MGUDANG row whose KODE matches the typed code, with an
        ' empty string as the fallback.
        txtNamaGD2.Text = GetFieldValue("MGUDANG", "KODE='" & SqlText(txtGD2.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSNLama_EditValueChanged(sender As Object, e As EventArgs) Handles txtSNLama.EditValueChanged
        ' Runs only for a new record, so the fields loaded on an edit are not overwritten.
        If bEdit = False Then
            Dim sWhere As String = ""
            ' Accepts the serial only from rows with one of the listed JFORM values and MK='K'.
            ' When several rows match, only the first one returned is used below.
            sWhere = "SELECT SN,BUKTI AS NO_FAKTUR,TGL,HARGA,RELASI,NRELASI,KLP,KODE,GD,JFORM FROM STATUS_SN WHERE JFORM IN ('C','E','G','L','9','H') AND MK='K' AND SN='" & SqlText(txtSNLama.Text) & "'" & vbCrLf

            Dim ds As New DataSet
            ds = GetDataSet("KARTUSN", sWhere)
            If ds.Tables("KARTUSN").Rows.Count > 0 Then
                txtNoFaktur.Text = ds.Tables("KARTUSN").Rows(0).Item("NO_FAKTUR").ToString
                ' The item name comes from MBARANG by the KLP and KODE pair on the serial's row,
                ' because neither value alone is matched.
                txtNamaBarang.Text = GetFieldValue("MBARANG", "KLP='" & SqlText(ds.Tables("KARTUSN").Rows(0).Item("KLP").ToString) & "' AND KODE='" & SqlText(ds.Tables("KARTUSN").Rows(0).Item("KODE").ToString) & "'", "NAMA", "").ToString
                ' Changing txtGD also raises txtGD_EditValueChanged, which looks up the same
                ' warehouse name again.
                txtGD.Text = ds.Tables("KARTUSN").Rows(0).Item("GD").ToString
                txtNamaGd.Text = GetFieldValue("MGUDANG", "KODE='" & SqlText(ds.Tables("KARTUSN").Rows(0).Item("GD").ToString) & "'", "NAMA", "").ToString
                txtHPP_SNlama.Value = GetHPP_SN(txtSNLama.Text)
                ' Setting the customer code raises txtPelangganDummy_EditValueChanged, which fills
                ' txtPelanggan with the customer's name.
                txtPelangganDummy.Text = GetPelangganSN(txtSNLama.Text)

                If bEdit = False Then
                    txtHarga.Value = GetHargaJual_SN_SetelahRefund(txtSNLama.Text)
                End If
            Else
                ' When no matching row is found, the dependent fields are reset. Clearing txtGD
                ' and txtPelangganDummy also triggers their name lookups with an empty code.
                txtNoFaktur.Text = ""
                txtNamaBarang.Text = ""
                txtHarga.Value = 0
                txtGD.Text = ""
                txtHPP_SNlama.Value = 0
                txtPelangganDummy.Text = ""
            End If
        End If
    End Sub

    Private Sub txtSNPengganti_EditValueChanged(sender As Object, e As EventArgs) Handles txtSNPengganti.EditValueChanged
        Try
            ' Reads the replacement serial's KLP and KODE from STATUS_SN without the JFORM or MK
            ' filter that the old serial uses.
            Dim sKlp As String = GetFieldValue("STATUS_SN", "SN='" & SqlText(txtSNPengganti.Text) & "'", "KLP", "").ToString
            Dim sKode As String = GetFieldValue("STATUS_SN", "SN='" & SqlText(txtSNPengganti.Text) & "'", "KODE", "").ToString

            ' Any exception in these lookups is caught, which leaves the previous item name in the
            ' field.
            txtNamaBarang2.Text = GetFieldValue("MBARANG", "KLP='" & SqlText(sKlp) & "' AND KODE='" & SqlText(sKode) & "'", "NAMA", "")

        Catch ex As Exception

        End Try

    End Sub

    Private Sub cmdCetak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCetak.Click
        ' Stops if the user lacks print permission for "T6". Users other than ADMINISTRATOR, in
        ' any letter case, also stop when LockTransaksi returns True for this document and date.
        If cekPermission(iLevelUser, "T6", CELLULAR.eTipeProses.Cetak, "") = False Then Exit Sub
        If sUserName.ToUpper <> "ADMINISTRATOR" Then
            If LockTransaksi(ModuleProject.eJTrans.TukarSNJual, txtFaktur.Text, dtTgl.DateTime, True, False) = True Then Exit Sub
        End If
        ' Centres the panel on the form. With a form width of 800 and a panel width of 300, X =
        ' 400 - 150 = 250.
        PanelCetak.Location = New Point(((Me.Width / 2) - (PanelCetak.Width / 2)), ((Me.Height / 2) - (PanelCetak.Height / 2)))
        PanelCetak.Visible = True
        ' Focuses SimpleButton2, so pressing Enter chooses that print option.
        SimpleButton2.Focus()
    End Sub

    Private Sub txtKet_EditValueChanged(sender As Object, e As EventArgs) Handles txtKet.EditValueChanged

    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click

        ' The customer is taken from the original sale, found in TJUALA by txtNoFaktur, and not
        ' from the customer field on this form.
        Dim pelanggan As String = GetFieldValue("TJUALA", "NO_FAKTUR='" & SqlText(txtNoFaktur.Text) & "'", "PELANGGAN", "").ToString
        ' Report parameter names pair with the values in sIsiReportHeaderVar by position, so both
        ' arrays must keep the same length and order.
        Dim sNamaReportHeaderVar As String() = New String() {"NamaPerusahaan",
                                                             "Alamat",
                                                             "Telp",
                                                             "Fax",
                                                             "Alamat2",
                                                             "Alamat2_2",
                                                             "Telp2",
                                                             "Fax2",
                                                             "KET"}
        ' Alamat, Telp and Fax come from the customer's MPELANGGAN row. The company name and the
        ' second address block come from MSYSTEM with no filter.
        Dim sIsiReportHeaderVar As String() = New String() {GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString,
                                                            GetFieldValue("MPELANGGAN", "KODE='" & SqlText(pelanggan) & "'", "AL1", ""),
                                                            GetFieldValue("MPELANGGAN", "KODE='" & SqlText(pelanggan) & "'", "TELP", ""),
                                                            GetFieldValue("MPELANGGAN", "KODE='" & SqlText(pelanggan) & "'", "FAX", ""),
                                                            GetFieldValue("MSYSTEM", "", "ALAMAT_PERUSAHAAN", "").ToString,
                                                            GetFieldValue("MSYSTEM", "", "ALAMAT_PERUSAHAAN2", "").ToString,
                                                            GetFieldValue("MSYSTEM", "", "TELP_PERUSAHAAN", "").ToString,
                                                            GetFieldValue("MSYSTEM", "", "FAX_PERUSAHAAN", "").ToString,
                                txtKet.Text.Trim}

        ' Filters the report by this swap's own number, txtFaktur, with quotes doubled for the
        ' report expression. This call differs from SimpleButton2_Click only in its sixth
        ' argument, which is False here.
        ShowReportRibbon(Application.StartupPath & "\Report\FTukarSNJual.repx",
                                "[NO_FAKTUR] = '" & txtFaktur.Text.Replace("'", "''") & "'", sNamaReportHeaderVar, sIsiReportHeaderVar,
                                "Print Bukti Penggantian Barang", False, True, "", "",
                                Nothing, Nothing,
                                ModuleProject.eJTrans.Master, "", False, 1, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)
        ' Hides the print panel once the report call returns.
        PanelCetak.Visible = False
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        ' Builds the same header values as SimpleButton1_Click, including the customer taken from
        ' the original sale.
        Dim pelanggan As String = GetFieldValue("TJUALA", "NO_FAKTUR='" & SqlText(txtNoFaktur.Text) & "'", "PELANGGAN", "").ToString
        Dim sNamaReportHeaderVar As String() = New String() {"NamaPerusahaan",
                                                             "Alamat",
                                                             "Telp",
                                                             "Fax",
                                                             "Alamat2",
                                                             "Alamat2_2",
                                                             "Telp2",
                                                             "Fax2",
                                                             "KET"}
        Dim sIsiReportHeaderVar As String() = New String() {GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString,
                                                            GetFieldValue("MPELANGGAN", "KODE='" & SqlText(pelanggan) & "'", "AL1", ""),
                                                            GetFieldValue("MPELANGGAN", "KODE='" & SqlText(pelanggan) & "'", "TELP", ""),
                                                            GetFieldValue("MPELANGGAN", "KODE='" & SqlText(pelanggan) & "'", "FAX", ""),
                                                            GetFieldValue("MSYSTEM", "", "ALAMAT_PERUSAHAAN", "").ToString,
                                                            GetFieldValue("MSYSTEM", "", "ALAMAT_PERUSAHAAN2", "").ToString,
                                                            GetFieldValue("MSYSTEM", "", "TELP_PERUSAHAAN", "").ToString,
                                                            GetFieldValue("MSYSTEM", "", "FAX_PERUSAHAAN", "").ToString,
                                                            txtKet.Text.Trim}

        ' Passes True as the sixth argument, which is the only difference from
        ' SimpleButton1_Click.
        ShowReportRibbon(Application.StartupPath & "\Report\FTukarSNJual.repx",
                                "[NO_FAKTUR] = '" & txtFaktur.Text.Replace("'", "''") & "'", sNamaReportHeaderVar, sIsiReportHeaderVar,
                                "Print Bukti Penggantian Barang", True, True, "", "",
                                Nothing, Nothing,
                                ModuleProject.eJTrans.Master, "", False, 1, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)
        PanelCetak.Visible = False
    End Sub

    Private Sub txtHarga2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtHarga2.KeyDown
        ' Pressing Enter in the replacement price clicks cmdSimpan.
        If e.KeyCode = Keys.Enter Then cmdSimpan.PerformClick()
    End Sub

    Private Sub txtGD_EditValueChanged(sender As Object, e As EventArgs) Handles txtGD.EditValueChanged
        txtNamaGd.Text = GetFieldValue("MGUDANG", "KODE='" & SqlText(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtPelangganDummy_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelangganDummy.EditValueChanged
        txtPelanggan.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelangganDummy.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtHPP_SNlama_KeyDown(sender As Object, e As KeyEventArgs) Handles txtHPP_SNlama.KeyDown
        ' Pressing Enter in the old serial's cost moves the focus to the note field.
        If e.KeyCode = Keys.Enter Then txtKet.Focus()
    End Sub

    ''' <summary>
    ''' Saves the swap. A new one is written with the items of both serials from STATUS_SN and
    ''' movement numbers per item (INPOS and INPOS2 for the old serial, which comes back in, and
    ''' INPOS3 for the replacement, which goes out); an edit changes only the reference, date,
    ''' note and prices. Both serials' last status and both items' stock are then recounted.
    ''' </summary>
    Private Sub SimpanData()
        ' Fetches both serials in one parameterised query. The rows are then split in memory with
        ' DataTable.Select, whose filter syntax needs quotes doubled.
        Dim dsSN As DataSet = GetDataSetParam("SN", "SELECT SN,KLP,KODE FROM STATUS_SN WHERE SN IN (@p0,@p1)", txtSNLama.Text, txtSNPengganti.Text)
        Dim rLama() As DataRow = dsSN.Tables("SN").Select("SN='" & txtSNLama.Text.Replace("'", "''") & "'")
        Dim rGanti() As DataRow = dsSN.Tables("SN").Select("SN='" & txtSNPengganti.Text.Replace("'", "''") & "'")
        ' If either serial is missing from STATUS_SN, nothing is written and no message is shown.
        ' If both boxes hold the same serial, both arrays point to the same row.
        If rLama.Length = 0 OrElse rGanti.Length = 0 Then Exit Sub
        If Not bEdit Then
            ' GetINPOS receives the item as KLP and KODE joined by a dot, so "HP" and "001" become
            ' "HP.001".
            Dim sInpos As String = GetINPOS(rLama(0)("KLP").ToString & "." & rLama(0)("KODE").ToString)
            ' The values bind to @p0..@p25 by position, and @p22 fills both INPOS and INPOS2.
            ' Adding a column means renumbering every later placeholder and argument. ICETAK
            ' always starts at 0.
            ExecuteSQLParam("INSERT INTO TTUKARSNJUAL(NO_FAKTUR,REF,TGL,CABANG,SN_LAMA,FAKTUR_BELI,KLP,KODE,NAMA,GD,PELANGGAN,NPELANGGAN,HARGA,HPP_SN,KET," &
                            "SN2,KLP2,KODE2,NAMA2,GD2,HARGA2,HPP_SN2,INPOS,INPOS2,INPOS3,USER_NAME,TGL_INPUT,ICETAK) VALUES(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8," &
                            "@p9,@p10,@p11,@p12,@p13,@p14,@p15,@p16,@p17,@p18,@p19,@p20,@p21,@p22,@p22,@p23,@p24,@p25,0)",
                            txtFaktur.Text, txtRef.Text, dtTgl.DateTime, IIf(bAdaToko, txtToko.Text, sToko), txtSNLama.Text, txtNoFaktur.Text, rLama(0)("KLP"),
                            rLama(0)("KODE"), txtNamaBarang.Text, txtGD.Text, txtPelangganDummy.Text, txtPelanggan.Text, txtHarga.Value, txtHPP_SNlama.Value,
                            txtKet.Text, txtSNPengganti.Text, rGanti(0)("KLP"), rGanti(0)("KODE"), txtNamaBarang2.Text, txtGD2.Text, txtHarga2.Value,
                            txtHPP_SNganti.Value, sInpos, GetINPOS(rGanti(0)("KLP").ToString & "." & rGanti(0)("KODE").ToString), sUserName, Now)
        Else
            ' The serials, items, warehouses, customer and the old selling price stay as first
            ' saved. Only the reference, date, note, old cost and replacement price change.
            ExecuteSQLParam("UPDATE TTUKARSNJUAL SET REF=@p0,TGL=@p1,KET=@p2,HPP_SN=@p3,HARGA2=@p4,USER_EDIT=@p5,TGL_EDIT=@p6 WHERE NO_FAKTUR=@p7",
                            txtRef.Text, dtTgl.DateTime, txtKet.Text, txtHPP_SNlama.Value, txtHarga2.Value, sUserName, Now, txtFaktur.Text)
        End If
        ' Runs after the insert or update so that the recount sees the saved row. Stock is
        ' recounted for sToko even when the record's branch was taken from txtToko.
        For Each r As DataRow In {rLama(0), rGanti(0)}
            UpdateStatusAkhirSN(r("SN").ToString)
            ExecuteSQLParam("CALL sp_HitungStock(@p0,@p1,@p2)", sToko, r("KLP"), r("KODE"))
        Next
    End Sub

End Class
