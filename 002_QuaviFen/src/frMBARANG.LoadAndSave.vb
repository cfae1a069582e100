' Loads one MBARANG item, chosen by its KLP and KODE, into the editing controls, checks the input,
' and writes it back as either an insert or an update, then stores a resized picture for it. The
' shared flag bEdit links these steps. RefreshData sets it True when a row is found, SimpanData
' reads it to choose between INSERT and UPDATE and clears it after an update, and DataIsValid
' checks PN only while it is False. sLastKLP and sLastKode hold the key most recently loaded or
' saved. RefreshGrid fills the grid with stock per warehouse for the loaded item.
Imports System.IO
Imports MySql.Data.MySqlClient
Imports DevExpress.Utils
Imports DevExpress.XtraReports.UI
Imports BELREVEX

Partial Public Class frMBARANG
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub RefreshData(ByVal sKLP As String, ByVal sKey As String)
        Try
            sSQL = "SELECT * FROM MBARANG WHERE KLP=@p0 AND KODE=@p1"
            Dim rs As New DataSet
            rs = GetDataSetParam("MBARANG", sSQL, sKLP, sKey)
            If rs.Tables("MBARANG").Rows.Count > 0 Then
                txtKlp.Text = rs.Tables("MBARANG").Rows(0).Item("KLP").ToString
                txtKode.Text = rs.Tables("MBARANG").Rows(0).Item("KODE").ToString
                txtNama.Text = rs.Tables("MBARANG").Rows(0).Item("NAMA").ToString
                txtPN.Text = rs.Tables("MBARANG").Rows(0).Item("PN").ToString
                ' TRACKING is stored 1-based and the combo index is 0-based, so a stored 1 selects
                ' index 0. SimpanData adds 1 back when saving, keeping the round trip even.
                txtTracking.SelectedIndex = CInt(rs.Tables("MBARANG").Rows(0).Item("TRACKING")) - 1
                txtStn.Text = rs.Tables("MBARANG").Rows(0).Item("SATUAN").ToString

                ' The level is compared after ToUpper, so "sales" and "Sales" also hide the
                ' standard purchase field.
                If iLevelUser.ToUpper = "SALES" Then
                    LabelControl5.Visible = False
                    txtStdBeli.Visible = False
                Else
                    LabelControl5.Visible = True
                    txtStdBeli.Visible = True
                End If

                ' A NULL in any of these columns makes CDbl throw. The Catch then shows the
                ' message, and the controls filled before that point keep their new values.
                txtHBeli.Value = CDbl(rs.Tables("MBARANG").Rows(0).Item("HBELI"))
                txtHJual.Value = CDbl(rs.Tables("MBARANG").Rows(0).Item("HJUAL"))
                txtHJual2.Value = CDbl(rs.Tables("MBARANG").Rows(0).Item("HJUAL2"))
                txtHJual3.Value = CDbl(rs.Tables("MBARANG").Rows(0).Item("HJUAL3"))
                txtHJual4.Value = CDbl(rs.Tables("MBARANG").Rows(0).Item("HJUAL4"))

                txtStdBeli.Value = CDbl(rs.Tables("MBARANG").Rows(0).Item("BELI"))
                txtStdJual.Value = CDbl(rs.Tables("MBARANG").Rows(0).Item("JUAL"))
                txtMinJual.Value = CDbl(rs.Tables("MBARANG").Rows(0).Item("MIN_JUAL"))
                txtMinStock.Value = CDbl(rs.Tables("MBARANG").Rows(0).Item("MIN_STOCK"))
                txtMaxStock.Value = CDbl(rs.Tables("MBARANG").Rows(0).Item("MAX_STOCK"))
                txtBarcode.Text = rs.Tables("MBARANG").Rows(0).Item("BARCODE").ToString
                txtKet.Text = rs.Tables("MBARANG").Rows(0).Item("KET").ToString
                ' JMARKUP and JDISC hold the radio index itself, with no offset, unlike TRACKING.
                rbMarkUp.SelectedIndex = CInt(rs.Tables("MBARANG").Rows(0).Item("JMARKUP"))
                txtMarkUp.Value = CDbl(rs.Tables("MBARANG").Rows(0).Item("MARKUP"))
                txtPoin.Value = CDbl(rs.Tables("MBARANG").Rows(0).Item("POIN"))
                rbDisc.SelectedIndex = CInt(rs.Tables("MBARANG").Rows(0).Item("JDISC"))
                txtDisc.Value = CDbl(rs.Tables("MBARANG").Rows(0).Item("DISC"))

                ' The AKTIF value is always loaded, but only ADMIN users see the checkbox. Other
                ' users save the loaded value back unchanged on update.
                If CBool(rs.Tables("MBARANG").Rows(0).Item("AKTIF")) = True Then
                    chkAktif.Checked = True
                Else
                    chkAktif.Checked = False
                End If

                If iLevelUser.ToUpper = "ADMIN" Then
                    chkAktif.Visible = True
                Else
                    chkAktif.Visible = False
                End If

                ' The key values are escaped because they are pasted into the WHERE text. When no
                ' picture is stored, PictureEdit2's image is shown as the default.
                PictureEdit1.Image = GetImageFromDB("MBARANG", "KLP='" & MySqlHelper.EscapeString(rs.Tables("MBARANG").Rows(0).Item("KLP").ToString) & "' AND KODE='" & MySqlHelper.EscapeString(rs.Tables("MBARANG").Rows(0).Item("KODE").ToString) & "'", "GAMBAR")
                If PictureEdit1.Image Is Nothing Then
                    PictureEdit1.Image = PictureEdit2.Image
                End If

                RefreshGrid(txtKlp.Text, txtKode.Text)
                RefreshGridPecahan()

                ' Setting bEdit here makes the next SimpanData update this row instead of
                ' inserting a new one.
                cmdUbah.Enabled = True
                cmdHapus.Enabled = True
                bEdit = True
                sLastKLP = txtKlp.Text
                sLastKode = txtKode.Text
            Else
                ClearForm()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    Private Sub SimpanData()
        Try
            Dim sStr() As String = txtKode.Text.Split(".")
            Dim iLen As Integer = 0
            iLen = sStr.Length

            ' For a new item whose KLP/KODE already exists, AutoKode is called first. The INSERT
            ' then binds whatever txtKode holds after that call.
            If bEdit = False Then
                If GetDataSetParam("MBARANG", "SELECT KODE FROM MBARANG WHERE KLP=@p0 AND KODE=@p1", txtKlp.Text, txtKode.Text).Tables("MBARANG").Rows.Count > 0 Then AutoKode()

                ' Numbers are formatted with InvariantCulture so the SQL always gets a dot decimal
                ' separator, e.g. 1500.5 rather than "1500,5" on a comma locale. AKTIF is fixed at
                ' 1 for new items. HJUAL takes txtHGrosir when MSYSTEM LEVEL_HARGA_JUAL is "2",
                ' otherwise txtHJual. HJUAL2 takes txtHEceran when that level is "1", otherwise
                ' txtHJual2.
                sSQL = "INSERT INTO" & _
                " MBARANG(KLP,KODE,NAMA,PN,TRACKING,SATUAN,BELI,JUAL,MIN_JUAL,MIN_STOCK,MAX_STOCK,KET,BARCODE,HBELI,HJUAL,HJUAL2,HJUAL3,HJUAL4,AKTIF,JMARKUP,MARKUP,POIN,JDISC,DISC)" & _
                " VALUES(@p0,@p1,@p2,@p3," & _
                txtTracking.SelectedIndex + 1 & _
                ",@p4," & txtStdBeli.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & txtStdJual.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & _
                txtMinJual.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & txtMinStock.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & txtMaxStock.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",@p5,@p6," & _
                txtHBeli.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & _
                CDec(IIf(GetFieldValue("MSYSTEM", "", "LEVEL_HARGA_JUAL", "").ToString = "2", txtHGrosir.Value, txtHJual.Value)).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & _
                CDec(IIf(GetFieldValue("MSYSTEM", "", "LEVEL_HARGA_JUAL", "").ToString = "1", txtHEceran.Value, txtHJual2.Value)).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & _
                txtHJual3.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & _
                txtHJual4.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",1,'" & _
                rbMarkUp.SelectedIndex & "'," & txtMarkUp.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & txtPoin.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'" & rbDisc.SelectedIndex & "','" & txtDisc.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "')"
                ' Parameter order must match the placeholders: @p0 KLP, @p1 KODE, @p2 NAMA, @p3
                ' PN, @p4 SATUAN, @p5 KET, @p6 BARCODE. Apostrophes in NAMA, PN and KET are turned
                ' into backticks.
                ExecuteSQLParam(sSQL, txtKlp.Text, txtKode.Text, txtNama.Text.Replace("'", "`"), txtPN.Text.Replace("'", "`"), txtStn.Text, txtKet.Text.Replace("'", "`"), txtBarcode.Text)
            Else
                ' KLP is set to @p0, the same value used in the WHERE clause, and KODE is not in
                ' the SET list, so an update never changes the key. Unlike the insert, AKTIF comes
                ' from the checkbox.
                sSQL = "UPDATE MBARANG SET KLP=@p0" & _
                ",NAMA=@p2" & _
                ",PN=@p3" & _
                ",TRACKING=" & txtTracking.SelectedIndex + 1 & _
                ",SATUAN=@p4" & _
                ",BELI=" & txtStdBeli.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & _
                ",JUAL=" & txtStdJual.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & _
                ",MIN_JUAL=" & txtMinJual.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & _
                ",MIN_STOCK=" & txtMinStock.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & _
                ",MAX_STOCK=" & txtMaxStock.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & _
                ",KET=@p5" & _
                ",BARCODE=@p6" & _
                ",HBELI=" & txtHBeli.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & _
                ",HJUAL=" & CDec(IIf(GetFieldValue("MSYSTEM", "", "LEVEL_HARGA_JUAL", "").ToString = "2", txtHGrosir.Value, txtHJual.Value)).ToString(System.Globalization.CultureInfo.InvariantCulture) & _
                ",HJUAL2=" & CDec(IIf(GetFieldValue("MSYSTEM", "", "LEVEL_HARGA_JUAL", "").ToString = "1", txtHEceran.Value, txtHJual2.Value)).ToString(System.Globalization.CultureInfo.InvariantCulture) & _
                ",HJUAL3=" & txtHJual3.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & _
                ",HJUAL4=" & txtHJual4.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & _
                ",AKTIF=" & IIf(chkAktif.Checked = True, 1, 0) & _
                ",JMARKUP='" & rbMarkUp.SelectedIndex & _
                "',MARKUP=" & txtMarkUp.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & _
                ",POIN=" & txtPoin.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & _
                ",JDISC='" & rbDisc.SelectedIndex & _
                "',DISC='" & txtDisc.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & _
                "' WHERE KLP=@p0" & _
                " AND KODE=@p1"
                ExecuteSQLParam(sSQL, txtKlp.Text, txtKode.Text, txtNama.Text.Replace("'", "`"), txtPN.Text.Replace("'", "`"), txtStn.Text, txtKet.Text.Replace("'", "`"), txtBarcode.Text)

                ' Every MBARCODE row with this barcode gets txtHJual's value, whatever the price
                ' level setting is.
                sSQL = "UPDATE MBARCODE SET HARGA=" & txtHJual.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE BARCODE=@p0"
                ExecuteSQLParam(sSQL, txtBarcode.Text)

                ' The new name is copied into every listed transaction table that holds this
                ' item's KLP and KODE. The TTUKARSN tables carry a second item in KLP2/KODE2, so
                ' NAMA2 is updated separately.
                ExecuteSQLParam("UPDATE TPERSEDIAANAWALB SET NAMA=@p0 WHERE KLP=@p1 AND KODE=@p2", txtNama.Text.Replace("'", "`"), txtKlp.Text, txtKode.Text)
                ExecuteSQLParam("UPDATE TBELIB SET NAMA=@p0 WHERE KLP=@p1 AND KODE=@p2", txtNama.Text.Replace("'", "`"), txtKlp.Text, txtKode.Text)
                ExecuteSQLParam("UPDATE TJUALB SET NAMA=@p0 WHERE KLP=@p1 AND KODE=@p2", txtNama.Text.Replace("'", "`"), txtKlp.Text, txtKode.Text)
                ExecuteSQLParam("UPDATE TRETURBELIB SET NAMA=@p0 WHERE KLP=@p1 AND KODE=@p2", txtNama.Text.Replace("'", "`"), txtKlp.Text, txtKode.Text)
                ExecuteSQLParam("UPDATE TRETURJUALB SET NAMA=@p0 WHERE KLP=@p1 AND KODE=@p2", txtNama.Text.Replace("'", "`"), txtKlp.Text, txtKode.Text)
                ExecuteSQLParam("UPDATE TREFUNDBELIB SET NAMA=@p0 WHERE KLP=@p1 AND KODE=@p2", txtNama.Text.Replace("'", "`"), txtKlp.Text, txtKode.Text)
                ExecuteSQLParam("UPDATE TREFUNDJUALB SET NAMA=@p0 WHERE KLP=@p1 AND KODE=@p2", txtNama.Text.Replace("'", "`"), txtKlp.Text, txtKode.Text)
                ExecuteSQLParam("UPDATE TTERIMARETURB SET NAMA=@p0 WHERE KLP=@p1 AND KODE=@p2", txtNama.Text.Replace("'", "`"), txtKlp.Text, txtKode.Text)
                ExecuteSQLParam("UPDATE TGANTIRETURB SET NAMA=@p0 WHERE KLP=@p1 AND KODE=@p2", txtNama.Text.Replace("'", "`"), txtKlp.Text, txtKode.Text)
                ExecuteSQLParam("UPDATE TTRANSFERGUDANGB SET NAMA=@p0 WHERE KLP=@p1 AND KODE=@p2", txtNama.Text.Replace("'", "`"), txtKlp.Text, txtKode.Text)
                ExecuteSQLParam("UPDATE TADJUSTMENTSTOCKB SET NAMA=@p0 WHERE KLP=@p1 AND KODE=@p2", txtNama.Text.Replace("'", "`"), txtKlp.Text, txtKode.Text)
                ExecuteSQLParam("UPDATE TTUKARSNJUAL SET NAMA=@p0 WHERE KLP=@p1 AND KODE=@p2", txtNama.Text.Replace("'", "`"), txtKlp.Text, txtKode.Text)
                ExecuteSQLParam("UPDATE TTUKARSNJUAL SET NAMA2=@p0 WHERE KLP2=@p1 AND KODE2=@p2", txtNama.Text.Replace("'", "`"), txtKlp.Text, txtKode.Text)
                ExecuteSQLParam("UPDATE TTUKARSNBELI SET NAMA=@p0 WHERE KLP=@p1 AND KODE=@p2", txtNama.Text.Replace("'", "`"), txtKlp.Text, txtKode.Text)
                ExecuteSQLParam("UPDATE TTUKARSNBELI SET NAMA2=@p0 WHERE KLP2=@p1 AND KODE2=@p2", txtNama.Text.Replace("'", "`"), txtKlp.Text, txtKode.Text)

                ' After an update the form falls back to insert mode, so a second save without
                ' reloading goes down the insert path.
                bEdit = False
            End If

            ' The picture is written only after the row exists, using the same key. If the insert
            ' or update throws, control jumps to the Catch and no picture is saved.
            UpdateGambar()
            sLastKLP = txtKlp.Text
            sLastKode = txtKode.Text
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' OpenConnection returns a status and a message separated by ";". Codes "0" and "1" show the
    ''' message and stop. Any other code goes on and uses the shared connection CN, which is closed
    ''' at the end.
    ''' </summary>
    Private Sub UpdateGambar()
        Dim sStr() As String = OpenConnection().Split(";")
        Select Case sStr(0)
            Case "0", "1"
                MsgBox(sStr(1))
                Exit Sub
        End Select
        Dim cmd As MySqlCommand
        cmd = CN.CreateCommand
        cmd.CommandText = "UPDATE MBARANG SET GAMBAR=@Gambar WHERE KLP=@Klp AND KODE=@Kode"
        cmd.Parameters.AddWithValue("@Klp", txtKlp.Text)
        cmd.Parameters.AddWithValue("@Kode", txtKode.Text)

        ' An empty picture is replaced with the default image, so GAMBAR always receives image
        ' bytes.
        If PictureEdit1.Image Is Nothing Then
            PictureEdit1.Image = PictureEdit2.Image
        End If

        Dim fs As MemoryStream
        Dim bArr() As Byte
        Dim bm As Bitmap
        Try
            fs = New MemoryStream()
            ' The image is resized to 256x256 and encoded as JPEG before binding. A failure here
            ' shows its message, but the command is still disposed and CN still closed afterwards.
            bm = ResizeImage(PictureEdit1.Image, 256, 256)
            bm.Save(fs, Imaging.ImageFormat.Jpeg)
            bArr = fs.ToArray()
            fs.Close()
            cmd.Parameters.AddWithValue("@Gambar", bArr)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        cmd.Dispose()

        CN.Close()
    End Sub

    ''' <summary>
    ''' The checks run in order, and the first failure shows its message, focuses the control and
    ''' returns False. If an exception reaches the Catch, the function ends without Return and
    ''' yields False, the Boolean default.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            If txtKlp.Text.Trim = "" Then
                MsgBox("Kel. Barang tidak boleh kosong.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                txtKlp.Focus()
                Return False
            End If

            ' The group code must pass bValidFieldValueParam against MKLPBARANG.KODE. The unit
            ' code is checked the same way against MSATUAN further down.
            If bValidFieldValueParam("MKLPBARANG", "KODE", txtKlp.Text) = False Then
                MsgBox("Salah pengisian dikolom Kel. Barang.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                txtKlp.Focus()
                Return False
            End If

            If txtKode.Text.Trim = "" Then
                MsgBox("Kode tidak boleh kosong.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                txtKode.Focus()
                Return False
            End If

            If txtNama.Text.Trim = "" Then
                MsgBox("Nama tidak boleh kosong.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                txtNama.Focus()
                Return False
            End If

            ' PN is checked only for new items. It must be non-empty, and the check against
            ' MBARANG.PN must fail. The value is compared with apostrophes replaced, the same form
            ' in which it is saved.
            If bEdit = False Then
                If txtPN.Text.Trim = "" Then
                    MsgBox("P/N tidak boleh kosong.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                    txtPN.Focus()
                    Return False
                End If

                If bValidFieldValueParam("MBARANG", "PN", txtPN.Text.Replace("'", "`")) = True Then
                    MsgBox("PN sudah ada.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                    txtPN.Focus()
                    Return False
                End If
            End If

            If txtStn.Text.Trim = "" Then
                MsgBox("Satuan tidak boleh kosong.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                txtStn.Focus()
                Return False
            End If

            If bValidFieldValueParam("MSATUAN", "KODE", txtStn.Text) = False Then
                MsgBox("Salah pengisian dikolom Satuan.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                txtStn.Focus()
                Return False
            End If

            ' An index of -1 means no choice. Saving writes SelectedIndex + 1, so without this
            ' check TRACKING would be stored as 0.
            If txtTracking.SelectedIndex < 0 Then
                MsgBox("Tracking tidak boleh kosong.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                txtTracking.Focus()
                Return False
            End If

            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        End Try
    End Function

    Private Sub RefreshGrid(ByVal sKLP As String, ByVal sKey As String)
        Try
            sSQL = "SELECT A.KODE,A.NAMA,B.STOCK FROM MGUDANG A INNER JOIN MGUDANGDetil B ON A.KODE=B.GD WHERE B.KLP=@KLP AND B.KODE=@KODE " & IIf(sToko = sTokoPusat, "", "AND B.CABANG=@CABANG") & " -- ORDER BY A.KODE"
            ' The whole SQL text is uppercased, and so are the KLP and KODE values before binding,
            ' so the item key is matched in upper case.
            rsCMD = New MySqlCommand(sSQL.ToUpper, CN)
            rsCMD.CommandType = CommandType.Text
            rsCMD.Parameters.AddWithValue("@KLP", sKLP.ToUpper)
            rsCMD.Parameters.AddWithValue("@KODE", sKey.ToUpper)
            If sToko <> sTokoPusat Then
                rsCMD.Parameters.AddWithValue("@CABANG", sToko.ToUpper)
            End If
            rsDA = New MySqlDataAdapter(rsCMD)
            Dim rsMS As New DataSet
            rsDA.Fill(rsMS)
            ' The grid binds to the first table filled. A failed query shows only the error text
            ' and leaves the previous data source in place.
            grdGrid.DataSource = rsMS.Tables(0)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
