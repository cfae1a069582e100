''' <summary>
''' Cash payment voucher (menu T24). The header is a TKAS row and its lines are TKASDETIL rows,
''' both under JFORM 2. Lines are added one at a time in frmKasInputGrid, which takes the date and
''' payment type shown here, checks each amount against txtSaldoTipeBayar and keeps TKAS.NILAI
''' equal to the sum of the lines.
''' </summary>
Public Class frmKasKeluar

    ''' <summary>The rows a query selects, through the shared GetDataSetParam; Nothing when it failed.</summary>
    Private Function Tabel(ByVal sQuery As String, ByVal ParamArray oValues() As Object) As DataTable
        Dim ds As DataSet = GetDataSetParam("T", sQuery, oValues)
        Return If(ds Is Nothing, Nothing, ds.Tables("T"))
    End Function

    ''' <summary>
    ''' Shows the voucher's lines in RECNUM order and the payment type's balance after them, which
    ''' frmKasInputGrid checks the next line against.
    ''' </summary>
    Public Sub RefreshGrid(ByVal sKey As String)
        grdGrid.DataSource = Tabel("SELECT RECNUM,PERINCIAN,NILAI FROM TKASDETIL WHERE JFORM='2' AND NO_FAKTUR=@p0 ORDER BY RECNUM", sKey)
        txtSaldoTipeBayar.Value = If(txtNamaTipeBayar.Text = "", 0, CDec(GetSaldoTipeBayar(txtTipeBayar.Text)))
    End Sub

    ''' <summary>
    ''' True is browse mode (Tambah and Tabel on, fields read-only); False is entry mode.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdTabel.Enabled = bCheck
        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck
        txtRef.Properties.ReadOnly = bCheck
        dtTgl.Properties.ReadOnly = bCheck
        txtTipeBayar.Properties.ReadOnly = bCheck
        txtTipeBayar.Properties.Buttons(0).Visible = Not bCheck
        txtLinkLR.Properties.ReadOnly = bCheck
        txtKet.Properties.ReadOnly = bCheck
        SimpleButton1.Enabled = Not bCheck
        SimpleButton2.Enabled = Not bCheck
    End Sub

    Private Sub ClearForm()
        txtFaktur.Text = ""
        txtRef.Text = ""
        dtTgl.Text = ""
        txtTipeBayar.Text = ""
        txtLinkLR.SelectedIndex = 0
        txtKet.Text = ""
        RefreshGrid("")
    End Sub

    ''' <summary>
    ''' Loads the voucher sKey, or clears the form when there is none.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Dim dt As DataTable = Tabel("SELECT * FROM TKAS WHERE JFORM='2' AND NO_FAKTUR=@p0", sKey)
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            ClearForm()
            Return
        End If
        txtFaktur.Text = dt.Rows(0)("NO_FAKTUR").ToString
        txtRef.Text = dt.Rows(0)("REF").ToString
        dtTgl.DateTime = CDate(dt.Rows(0)("TGL"))
        txtTipeBayar.Text = dt.Rows(0)("TIPE_BAYAR").ToString
        txtLinkLR.SelectedIndex = CInt(Val(dt.Rows(0)("LINK_LR").ToString))
        txtKet.Text = dt.Rows(0)("KET").ToString
        RefreshGrid(sKey)
        cmdUbah.Enabled = True
        cmdHapus.Enabled = True
    End Sub

    ''' <summary>
    ''' The payment type must exist and not be barred for this user in MLOGIN_TIPEBAYAR, and the
    ''' date may not lie after today.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        If txtTipeBayar.Text = "" Then
            MsgBox("Tipe bayar tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
            txtTipeBayar.Focus()
            Return False
        End If
        If txtNamaTipeBayar.Text = "" Then
            MsgBox("Salah pengisian di kolom Tipe Bayar.", MsgBoxStyle.Information, "Pesan")
            txtTipeBayar.Focus()
            Return False
        End If
        Dim dt As DataTable = Tabel("SELECT KODE FROM MLOGIN_TIPEBAYAR WHERE UID=@p0 AND KODE=@p1", sUserName, txtTipeBayar.Text)
        If dt Is Nothing Then Return False
        If dt.Rows.Count > 0 Then
            MsgBox("Tipe bayar tidak terdaftar untuk user anda.", MsgBoxStyle.Information, "Pesan")
            txtTipeBayar.Focus()
            Return False
        End If
        If dtTgl.DateTime.Date > Now.Date Then
            MsgBox("Invalid Periode. Tanggal tidak bisa lebih besar dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
            dtTgl.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Validates the header, then writes it: a new TKAS row (NILAI 0 until lines follow) or the
    ''' changed fields of the stored one. True when it is stored.
    ''' </summary>
    Private Function SimpanData() As Boolean
        If Not DataIsValid() Then Return False
        Dim dt As DataTable = Tabel("SELECT NO_FAKTUR FROM TKAS WHERE JFORM='2' AND NO_FAKTUR=@p0", txtFaktur.Text)
        If dt Is Nothing Then Return False
        Dim sQuery As String
        If dt.Rows.Count = 0 Then
            sQuery = "INSERT INTO TKAS(JFORM,NO_FAKTUR,REF,CABANG,TOKO,TGL,TIPE_BAYAR,NILAI,LINK_LR,KET) VALUES ('2',@p0,@p1,@p2,@p2,@p3,@p4,0,@p5,@p6)"
        Else
            sQuery = "UPDATE TKAS SET REF=@p1,TGL=@p3,TIPE_BAYAR=@p4,LINK_LR=@p5,KET=@p6 WHERE JFORM='2' AND NO_FAKTUR=@p0"
        End If
        Return ExecuteSQLParam(sQuery, txtFaktur.Text, txtRef.Text, sToko, dtTgl.DateTime, txtTipeBayar.Text, txtLinkLR.SelectedIndex.ToString, txtKet.Text) >= 0
    End Function

    Private Sub frmKasKeluar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ClearForm()
        setTombol(True)
    End Sub

    Private Sub frmKasKeluar_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        UNLOCKED(eJTrans.KasKeluar, txtFaktur.Text)
    End Sub

    ''' <summary>
    ''' Escape closes the form in browse mode and drops the entry otherwise; F4 to F7 and F12 press
    ''' the enabled buttons.
    ''' </summary>
    Private Sub frmKasKeluar_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                If cmdTambah.Enabled Then
                    Me.Close()
                Else
                    UNLOCKED(eJTrans.KasKeluar, txtFaktur.Text)
                    setTombol(True)
                    ClearForm()
                End If
            Case Keys.F4
                If cmdTambah.Enabled Then cmdTambah.PerformClick()
            Case Keys.F5
                If cmdUbah.Enabled Then cmdUbah.PerformClick()
            Case Keys.F6
                If cmdHapus.Enabled Then cmdHapus.PerformClick()
            Case Keys.F7
                If cmdTabel.Enabled Then cmdTabel.PerformClick()
            Case Keys.F12
                If cmdSimpan.Enabled Then cmdSimpan.PerformClick()
        End Select
    End Sub

    Private Sub cmdTambah_Click(sender As Object, e As EventArgs) Handles cmdTambah.Click
        If Not cekPermission(iLevelUser, "T24", eTipeProses.eTAMBAH, "") Then Exit Sub
        ClearForm()
        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        dtTgl.DateTime = Now
        txtFaktur.Text = GetAutoNumber(eJTrans.KasKeluar, dtTgl.DateTime, "")
        txtRef.Focus()
    End Sub

    ''' <summary>
    ''' Edits the loaded voucher once no one else holds its lock.
    ''' </summary>
    Private Sub cmdUbah_Click(sender As Object, e As EventArgs) Handles cmdUbah.Click
        If Not cekPermission(iLevelUser, "T24", eTipeProses.eEDIT, "") Then Exit Sub
        If bFakturLocked(eJTrans.KasKeluar, txtFaktur.Text) Then Exit Sub
        LOCKED(eJTrans.KasKeluar, txtFaktur.Text)
        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        txtRef.Focus()
    End Sub

    ''' <summary>
    ''' A voucher is stored only with at least one line.
    ''' </summary>
    Private Sub cmdSimpan_Click(sender As Object, e As EventArgs) Handles cmdSimpan.Click
        If GridView1.RowCount = 0 Then
            MsgBox("Isi data perincian dahulu", MsgBoxStyle.Information, "Message")
            SimpleButton1.Focus()
            Return
        End If
        If Not SimpanData() Then Exit Sub
        UNLOCKED(eJTrans.KasKeluar, txtFaktur.Text)
        setTombol(True)
        cmdUbah.Enabled = True
        cmdHapus.Enabled = True
    End Sub

    Private Sub cmdTabel_Click(sender As Object, e As EventArgs) Handles cmdTabel.Click
        If ShowPrompt("Prompt Kas Keluar", "SELECT A.NO_FAKTUR,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,A.NILAI FROM TKAS A WHERE JFORM=2", "TKAS",
                      New String() {"No. Faktur", "Ref", "Tanggal", "Nilai"}, False, New String() {"NO_FAKTUR DESC"}, New Integer() {150, 200, 100, 120},
                      New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            RefreshData(sValues(0))
        End If
    End Sub

    ''' <summary>
    ''' As with the other cash vouchers, only the levels named AUTHORIZED, AUTHORIZED2 or AUTHORIZED3
    ''' in MSYSTEM may delete; the lines go with the header.
    ''' </summary>
    Private Sub cmdHapus_Click(sender As Object, e As EventArgs) Handles cmdHapus.Click
        If Not cekPermission(iLevelUser, "T24", eTipeProses.eHAPUS, "") Then Exit Sub
        If MsgBox("No Faktur '" & txtFaktur.Text & "' akan di hapus?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian") <> MsgBoxResult.Yes Then Exit Sub
        Dim bBoleh As Boolean = False
        For Each sField As String In New String() {"AUTHORIZED", "AUTHORIZED2", "AUTHORIZED3"}
            Dim sLevel As String = GetFieldValue("MSYSTEM", "", sField, "").ToString.ToUpper
            If sLevel <> "" AndAlso sLevel = iLevelUser.ToUpper Then bBoleh = True
        Next
        If Not bBoleh Then
            MsgBox("Hanya level yang di daftarkan di parameter system yang bisa hapus data.", MsgBoxStyle.Information, "Pesan")
            Exit Sub
        End If
        ExecuteSQLParam("DELETE FROM TKASDETIL WHERE JFORM='2' AND NO_FAKTUR=@p0", txtFaktur.Text)
        ExecuteSQLParam("DELETE FROM TKAS WHERE JFORM='2' AND NO_FAKTUR=@p0", txtFaktur.Text)
        setTombol(True)
        ClearForm()
    End Sub

    Private Sub cmdKeluar_Click(sender As Object, e As EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Stores the header as it stands, then opens the line entry for this voucher.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        If Not SimpanData() Then Exit Sub
        frmKasInputGrid.Trans = frmKasInputGrid.eTrans.KasKeluar
        frmKasInputGrid.NoFaktur = txtFaktur.Text
        frmKasInputGrid.ShowDialog()
    End Sub

    ''' <summary>
    ''' Removes the focused line and sets the header's NILAI to the lines that remain.
    ''' </summary>
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        If GridView1.RowCount = 0 Then Exit Sub
        ExecuteSQLParam("DELETE FROM TKASDETIL WHERE RECNUM=@p0", GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM"))
        ExecuteSQLParam("UPDATE TKAS SET NILAI=(SELECT IFNULL(SUM(NILAI),0) FROM TKASDETIL WHERE JFORM='2' AND NO_FAKTUR=@p0) WHERE JFORM='2' AND NO_FAKTUR=@p0", txtFaktur.Text)
        RefreshGrid(txtFaktur.Text)
    End Sub

    Private Sub txtTipeBayar_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtTipeBayar.ButtonClick
        If ShowPrompt("Prompt Tipe Bayar", "SELECT NAMA,KODE FROM MTIPEBAYAR", "MTIPEBAYAR", New String() {"Nama", "Kode"}, False,
                      New String() {"KODE"}, New Integer() {300, 100}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtTipeBayar.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Shows the payment type's name and its balance; an unknown code shows neither.
    ''' </summary>
    Private Sub txtTipeBayar_EditValueChanged(sender As Object, e As EventArgs) Handles txtTipeBayar.EditValueChanged
        Dim dt As DataTable = Tabel("SELECT NAMA FROM MTIPEBAYAR WHERE KODE=@p0", txtTipeBayar.Text)
        txtNamaTipeBayar.Text = If(dt IsNot Nothing AndAlso dt.Rows.Count > 0, dt.Rows(0)("NAMA").ToString, "")
        txtSaldoTipeBayar.Value = If(txtNamaTipeBayar.Text = "", 0, CDec(GetSaldoTipeBayar(txtTipeBayar.Text)))
    End Sub
End Class
