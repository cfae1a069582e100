' Lets the user pick a serial number whose STATUS_SERVICE record has JFORM S1 or S2A and add it as
' a line of the note open on frmKirimService. Entering or choosing a serial fills the item name,
' owner, warehouse, due date and accessory boxes from its latest service order. Saving inserts a
' TKIRIMSERVICEB row, moves the STATUS_SERVICE record to JFORM 'S3' and refreshes the parent grid.
' Header values are read from frmKirimService's default instance at save time. The caller sets
' sRecnum before Load, and RefreshData uses it to choose between a stored line and a blank one.
Imports BELREVEX
Imports BELREVEX.CELLULAR

Public Class frmKirimServiceInput
    ''' <summary>
    ''' Set to True only when RefreshData finds a stored row; SimpanData writes to the database only
    ''' while this is False.
    ''' </summary>
    Private bEdit As Boolean = False
    ''' <summary>
    ''' RECNUM of the TKIRIMSERVICEB row to show; when left empty, the form opens as a blank new
    ''' entry.
    ''' </summary>
    Public sRecnum As String = ""

    ''' <summary>
    ''' Every text value placed inside a quoted SQL literal in this form goes through here; Nothing
    ''' becomes an empty string instead of reaching EscapeString.
    ''' </summary>
    Private Shared Function SqlEsc(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(value)
    End Function

    ''' <summary>
    ''' Escape closes the form without saving.
    ''' </summary>
    Private Sub frmKirimServiceInput_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' The buttons share the main form's toolbar image list, so the indexes refer to that list.
    ''' </summary>
    Private Sub frmKirimServiceInput_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cmdSimpan.ImageList = frmUtama.ToolbarImageList2 : cmdSimpan.ImageIndex = 6

        cmdKeluar.ImageList = frmUtama.ToolbarImageList2 : cmdKeluar.ImageIndex = 7

        RefreshData()
    End Sub

    ''' <summary>
    ''' Fills the form from the TKIRIMSERVICEB row named by sRecnum, or clears it and sets bEdit to
    ''' False when there is none; any failure, such as a null JTGL, ends in the Catch message.
    ''' </summary>
    Private Sub RefreshData()
        Try

            CELLULAR.sSQL = "SELECT * FROM TKIRIMSERVICEB "
            If sRecnum = "" Then
                ' WHERE 1=0 returns the table's columns with no rows, so the Count check below
                ' takes the clear-form branch with no separate case for a new entry.
                CELLULAR.sSQL += "WHERE 1=0"
            Else
                CELLULAR.sSQL += "WHERE(RECNUM = '" & SqlEsc(sRecnum) & "')"
            End If

            Dim myData As New DataSet
            myData = GetDataSet("TKIRIMSERVICEB", CELLULAR.sSQL)

            If myData.Tables("TKIRIMSERVICEB").Rows.Count > 0 Then
                txtSN.Text = myData.Tables("TKIRIMSERVICEB").Rows(0).Item("SN").ToString
                txtTipeBarang.Text = myData.Tables("TKIRIMSERVICEB").Rows(0).Item("NAMA").ToString
                dtJTGL.DateTime = myData.Tables("TKIRIMSERVICEB").Rows(0).Item("JTGL")
                txtPemilik.Text = myData.Tables("TKIRIMSERVICEB").Rows(0).Item("PEMILIK").ToString
                txtNamaPemilik.Text = myData.Tables("TKIRIMSERVICEB").Rows(0).Item("NPEMILIK").ToString

                ' CheckEdit3 to CheckEdit11 map to KELENGKAPAN1 to KELENGKAPAN9; any value other
                ' than "Y", including null, leaves the box unchecked.
                CheckEdit3.Checked = IIf(myData.Tables("TKIRIMSERVICEB").Rows(0).Item("KELENGKAPAN1").ToString = "Y", True, False)
                CheckEdit4.Checked = IIf(myData.Tables("TKIRIMSERVICEB").Rows(0).Item("KELENGKAPAN2").ToString = "Y", True, False)
                CheckEdit5.Checked = IIf(myData.Tables("TKIRIMSERVICEB").Rows(0).Item("KELENGKAPAN3").ToString = "Y", True, False)
                CheckEdit6.Checked = IIf(myData.Tables("TKIRIMSERVICEB").Rows(0).Item("KELENGKAPAN4").ToString = "Y", True, False)
                CheckEdit7.Checked = IIf(myData.Tables("TKIRIMSERVICEB").Rows(0).Item("KELENGKAPAN5").ToString = "Y", True, False)
                CheckEdit8.Checked = IIf(myData.Tables("TKIRIMSERVICEB").Rows(0).Item("KELENGKAPAN6").ToString = "Y", True, False)
                CheckEdit9.Checked = IIf(myData.Tables("TKIRIMSERVICEB").Rows(0).Item("KELENGKAPAN7").ToString = "Y", True, False)
                CheckEdit10.Checked = IIf(myData.Tables("TKIRIMSERVICEB").Rows(0).Item("KELENGKAPAN8").ToString = "Y", True, False)
                CheckEdit11.Checked = IIf(myData.Tables("TKIRIMSERVICEB").Rows(0).Item("KELENGKAPAN9").ToString = "Y", True, False)

                txtNoKG.Text = myData.Tables("TKIRIMSERVICEB").Rows(0).Item("NO_KG").ToString

                ' For a stored line ControlLocked(False) makes txtSN read-only, while the empty
                ' branch passes True and leaves it editable.
                Call ControlLocked(False) : bEdit = True
            Else
                Call ClearForm() : Call ControlLocked(True)
                bEdit = False
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' The argument is inverted into ReadOnly: True lets the serial be typed, False locks it.
    ''' </summary>
    Private Sub ControlLocked(blocked As Boolean)
        txtSN.Properties.ReadOnly = Not blocked
    End Sub

    ''' <summary>
    ''' Only these four fields are cleared here; blanking txtSN raises EditValueChanged, which
    ''' reruns the lookups for the empty serial.
    ''' </summary>
    Private Sub ClearForm()
        txtSN.Text = ""
        txtTipeBarang.Text = ""
        dtJTGL.Text = ""
        txtNamaPemilik.Text = ""
    End Sub

    ''' <summary>
    ''' ClearForm and the focus call run after every SimpanData return, including when a check
    ''' stopped the save, so the serial has to be entered again either way.
    ''' </summary>
    Private Sub cmdSimpan_Click(sender As Object, e As EventArgs) Handles cmdSimpan.Click
        Call SimpanData() : Call ClearForm() : Call txtSN.Focus()
    End Sub

    ''' <summary>
    ''' The checks run in order: serial present, serial known in STATUS_SERVICE, then serial at
    ''' stage S1 or S2A. Each failure exits before any SQL is executed.
    ''' </summary>
    Private Sub SimpanData()
        If txtSN.Text = "" Then
            MsgBox("IMEI tidak boleh kosong.", MsgBoxStyle.Information, "Pesan") : txtSN.Focus() : Exit Sub
        End If

        If Not bValidFieldValue("STATUS_SERVICE", "SN='" & SqlEsc(txtSN.Text) & "'") Then
            MsgBox("IMEI tidak ditemukan.", MsgBoxStyle.Information, "Pesan") : txtSN.Focus() : Exit Sub
        End If

        ' After a successful save JFORM becomes 'S3', so saving the same serial a second time
        ' stops here and shows its status instead.
        If Not bValidFieldValue("STATUS_SERVICE", "SN='" & SqlEsc(txtSN.Text) & "' AND JFORM IN ('S1','S2A')") Then
            Call ModuleProject.StatusService(txtSN.Text) : txtSN.Focus() : Exit Sub
        End If

        If bEdit = False Then
            ' Builds the accessory text from the captions of the checked boxes. For example, with
            ' CheckEdit3 captioned "Charger" and CheckEdit5 "Box" checked, sKel becomes
            ' "Charger;Box;" and TrimEnd stores "Charger;Box".
            Dim sKel As String = IIf(CheckEdit3.Checked = True, CheckEdit3.Text & ";", "") & _
                IIf(CheckEdit4.Checked = True, CheckEdit4.Text & ";", "") & _
                IIf(CheckEdit5.Checked = True, CheckEdit5.Text & ";", "")
            sKel &= IIf(CheckEdit6.Checked = True, CheckEdit6.Text & ";", "") & _
                IIf(CheckEdit7.Checked = True, CheckEdit7.Text & ";", "") & _
                IIf(CheckEdit8.Checked = True, CheckEdit8.Text & ";", "")
            sKel &= IIf(CheckEdit9.Checked = True, CheckEdit9.Text & ";", "") & _
                IIf(CheckEdit10.Checked = True, CheckEdit10.Text & ";", "") & _
                IIf(CheckEdit11.Checked = True, CheckEdit11.Text & ";", "")

            ' The same INPOS value goes into the new row and into STATUS_SERVICE below, so the two
            ' records agree.
            Dim sInpos As String = ModuleProject.GetINPOS(txtSN.Text)
            ' The VALUES list follows this column order exactly; the nine Y/N flags come from the
            ' same check boxes as sKel.
            CELLULAR.sSQL = "INSERT INTO TKIRIMSERVICEB(NO_NOTA,KLP,KODE,GD,SN,NAMA,JTGL,PEMILIK,NPEMILIK,KELENGKAPAN1,KELENGKAPAN2,KELENGKAPAN3,KELENGKAPAN4,KELENGKAPAN5,KELENGKAPAN6,KELENGKAPAN7,KELENGKAPAN8,KELENGKAPAN9,KELENGKAPAN_KET,NO_KG,INPOS) "
            CELLULAR.sSQL &= "VALUES ('" & SqlEsc(frmKirimService.txtNoNota.Text) & "','" & SqlEsc(txtKLP.Text) & "','" & SqlEsc(txtKODE.Text) & "','" & SqlEsc(txtGD.Text) & "','" & SqlEsc(txtSN.Text) & "','" & SqlEsc(txtTipeBarang.Text) & "','" & dtJTGL.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "','" & SqlEsc(txtPemilik.Text) & "','" & SqlEsc(txtNamaPemilik.Text) & "',"
            CELLULAR.sSQL &= "'" & IIf(CheckEdit3.Checked = True, "Y", "N") & "','" & IIf(CheckEdit4.Checked = True, "Y", "N") & "','" & IIf(CheckEdit5.Checked = True, "Y", "N") & "','" & IIf(CheckEdit6.Checked = True, "Y", "N") & "','" & IIf(CheckEdit7.Checked = True, "Y", "N") & "','" & IIf(CheckEdit8.Checked = True, "Y", "N") & "','" & IIf(CheckEdit9.Checked = True, "Y", "N") & "','" & IIf(CheckEdit10.Checked = True, "Y", "N") & "','" & IIf(CheckEdit11.Checked = True, "Y", "N") & "','" & SqlEsc(sKel.TrimEnd(";"c)) & "','" & SqlEsc(txtNoKG.Text) & "','" & SqlEsc(sInpos) & "')" & vbCrLf
            ExecuteSQL(CELLULAR.sSQL)

            ' Moves the serial's status record to the send stage, copying the note number,
            ' reference, date, remark and recipient from frmKirimService and the owner and
            ' warehouse from this form.
            CELLULAR.sSQL = "UPDATE STATUS_SERVICE SET MK='M',INPOS='" & SqlEsc(sInpos) & "',JFORM='S3',NFORM='Kirim Service',BUKTI='" & SqlEsc(frmKirimService.txtNoNota.Text) & "',REF='" & SqlEsc(frmKirimService.txtRef.Text) & "',"
            CELLULAR.sSQL &= "TGL='" & frmKirimService.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',RELASI='" & SqlEsc(txtPemilik.Text) & "',NRELASI='" & SqlEsc(txtNamaPemilik.Text) & "',"
            CELLULAR.sSQL &= "KET='" & SqlEsc(frmKirimService.txtKet.Text) & "',GD='" & SqlEsc(txtGD.Text) & "',LOKASI=2,SUPP_EXTERNAL='" & SqlEsc(frmKirimService.txtKepada.Text) & "' WHERE SN='" & SqlEsc(txtSN.Text) & "'"
            ExecuteSQL(CELLULAR.sSQL)
        Else

        End If

        ' Runs for new and stored lines alike, but is skipped whenever a check above exits early.
        Call frmKirimService.RefreshGrid(frmKirimService.txtNoNota.Text)
    End Sub

    Private Sub cmdKeluar_Click(sender As Object, e As EventArgs) Handles cmdKeluar.Click
        Call Me.Close()
    End Sub

    Private Sub txtSN_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSN.ButtonClick
        ' The prompt lists only serials at JFORM S1 or S2A, the same condition SimpanData
        ' enforces, so a picked serial passes that check.
        Dim sCriteria As String = "SELECT A.SN,A.NAMA FROM STATUS_SERVICE A WHERE JFORM IN ('S1','S2A')"

        If ShowPrompt("Prompt Serial Number", sCriteria, "STATUS_SERVICE", New String() {"Serial Number", "Nama"}, False, New String() {"SN"}, New Integer() {200, 230}, New Boolean() {True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtSN.Text = sValues(0)
            ' sValues(0) holds the serial chosen in the prompt, and KLP and KODE are looked up for
            ' it.
            txtKLP.Text = GetFieldValue("STATUS_SERVICE", "SN='" & SqlEsc(sValues(0)) & "'", "KLP", "").ToString
            txtKODE.Text = GetFieldValue("STATUS_SERVICE", "SN='" & SqlEsc(sValues(0)) & "'", "KODE", "").ToString
        End If
    End Sub

    ''' <summary>
    ''' Runs on every change to txtSN, including typing and ClearForm. Details come from the
    ''' serial's most recent service order, picked by TSERVICEA.TGL descending with LIMIT 1.
    ''' </summary>
    Private Sub txtSN_EditValueChanged(sender As Object, e As EventArgs) Handles txtSN.EditValueChanged
        txtKLP.Text = GetFieldValue("STATUS_SERVICE", "SN='" & SqlEsc(txtSN.Text) & "'", "KLP", "").ToString
        txtKODE.Text = GetFieldValue("STATUS_SERVICE", "SN='" & SqlEsc(txtSN.Text) & "'", "KODE", "").ToString
        txtTipeBarang.Text = ModuleProject.GetNamaBarangService(txtSN.Text)

        Dim myData As New DataSet
        myData = GetDataSet("TSERVICEB", "SELECT B.*,A.GD FROM TSERVICEA A INNER JOIN TSERVICEB B ON A.NO_ORDER=B.NO_ORDER WHERE SN='" & SqlEsc(txtSN.Text) & "' ORDER BY A.TGL DESC LIMIT 1")

        If myData.Tables("TSERVICEB").Rows.Count > 0 Then
            dtJTGL.DateTime = myData.Tables("TSERVICEB").Rows(0).Item("TGL_FINISH")
            txtPemilik.Text = myData.Tables("TSERVICEB").Rows(0).Item("PELANGGAN").ToString
            txtNamaPemilik.Text = myData.Tables("TSERVICEB").Rows(0).Item("NPELANGGAN").ToString
            txtGD.Text = myData.Tables("TSERVICEB").Rows(0).Item("GD").ToString

        Else
            ' With no service order for the serial, the owner, warehouse and due date are blanked
            ' rather than left over from the previous serial.
            dtJTGL.Text = "" : txtPemilik.Text = "" : txtNamaPemilik.Text = "" : txtGD.Text = ""

        End If

        Call GetKelengkapan()
    End Sub

    ''' <summary>
    ''' Loads the accessory flags and NO_KG from the same latest service order as EditValueChanged,
    ''' or unchecks everything when there is none.
    ''' </summary>
    Public Sub GetKelengkapan()
        Try
            CELLULAR.sSQL = "SELECT B.* FROM TSERVICEA A INNER JOIN TSERVICEB B ON A.NO_ORDER=B.NO_ORDER WHERE B.SN='" & SqlEsc(txtSN.Text) & "' ORDER BY A.TGL DESC LIMIT 1"

            Dim myData As New DataSet
            myData = GetDataSet("TSERVICEB", CELLULAR.sSQL)

            If myData.Tables("TSERVICEB").Rows.Count > 0 Then
                CheckEdit3.Checked = IIf(myData.Tables("TSERVICEB").Rows(0).Item("KELENGKAPAN1").ToString = "Y", True, False)
                CheckEdit4.Checked = IIf(myData.Tables("TSERVICEB").Rows(0).Item("KELENGKAPAN2").ToString = "Y", True, False)
                CheckEdit5.Checked = IIf(myData.Tables("TSERVICEB").Rows(0).Item("KELENGKAPAN3").ToString = "Y", True, False)
                CheckEdit6.Checked = IIf(myData.Tables("TSERVICEB").Rows(0).Item("KELENGKAPAN4").ToString = "Y", True, False)
                CheckEdit7.Checked = IIf(myData.Tables("TSERVICEB").Rows(0).Item("KELENGKAPAN5").ToString = "Y", True, False)
                CheckEdit8.Checked = IIf(myData.Tables("TSERVICEB").Rows(0).Item("KELENGKAPAN6").ToString = "Y", True, False)
                CheckEdit9.Checked = IIf(myData.Tables("TSERVICEB").Rows(0).Item("KELENGKAPAN7").ToString = "Y", True, False)
                CheckEdit10.Checked = IIf(myData.Tables("TSERVICEB").Rows(0).Item("KELENGKAPAN8").ToString = "Y", True, False)
                CheckEdit11.Checked = IIf(myData.Tables("TSERVICEB").Rows(0).Item("KELENGKAPAN9").ToString = "Y", True, False)
                txtNoKG.Text = myData.Tables("TSERVICEB").Rows(0).Item("NO_KG").ToString
            Else
                CheckEdit3.Checked = False
                CheckEdit4.Checked = False
                CheckEdit5.Checked = False
                CheckEdit6.Checked = False
                CheckEdit7.Checked = False
                CheckEdit8.Checked = False
                CheckEdit9.Checked = False
                CheckEdit10.Checked = False
                CheckEdit11.Checked = False
                txtNoKG.Text = ""
            End If

            ' A box is enabled only if that accessory was recorded on the service order, so an
            ' unrecorded accessory stays unchecked and can never enter sKel or the Y/N flags.
            CheckEdit3.Enabled = CheckEdit3.Checked
            CheckEdit4.Enabled = CheckEdit4.Checked
            CheckEdit5.Enabled = CheckEdit5.Checked
            CheckEdit6.Enabled = CheckEdit6.Checked
            CheckEdit7.Enabled = CheckEdit7.Checked
            CheckEdit8.Enabled = CheckEdit8.Checked
            CheckEdit9.Enabled = CheckEdit9.Checked
            CheckEdit10.Enabled = CheckEdit10.Checked
            CheckEdit11.Enabled = CheckEdit11.Checked

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' F1 always opens the serial prompt, while Enter opens it only when the serial is empty or
    ''' unknown and otherwise saves.
    ''' </summary>
    Private Sub txtSN_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSN.KeyDown
        If e.KeyCode = Keys.F1 Then
            Dim sCriteria As String = "SELECT A.SN,A.NAMA FROM STATUS_SERVICE A WHERE JFORM IN ('S1','S2A')"
            If ShowPrompt("Prompt Serial Number", sCriteria, "STATUS_SERVICE", New String() {"Serial Number", "Nama"}, False, New String() {"SN"}, New Integer() {200, 230}, New Boolean() {True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtSN.Text = sValues(0)
                txtKLP.Text = GetFieldValue("STATUS_SERVICE", "SN='" & SqlEsc(sValues(0)) & "'", "KLP", "").ToString
                txtKODE.Text = GetFieldValue("STATUS_SERVICE", "SN='" & SqlEsc(sValues(0)) & "'", "KODE", "").ToString
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' VB's Or evaluates both sides, so the lookup runs even when the text is empty.
            If txtSN.Text = "" Or bValidFieldValue("STATUS_SERVICE", "SN='" & SqlEsc(txtSN.Text) & "'") = False Then
                Dim sCriteria As String = "SELECT A.SN,A.NAMA FROM STATUS_SERVICE A WHERE JFORM IN ('S1','S2A')"

                If ShowPrompt("Prompt Serial Number", sCriteria, "STATUS_SERVICE", New String() {"Serial Number", "Nama"}, False, New String() {"SN"}, New Integer() {200, 230}, New Boolean() {True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    txtSN.Text = sValues(0)
                    txtKLP.Text = GetFieldValue("STATUS_SERVICE", "SN='" & SqlEsc(sValues(0)) & "'", "KLP", "").ToString
                    txtKODE.Text = GetFieldValue("STATUS_SERVICE", "SN='" & SqlEsc(sValues(0)) & "'", "KODE", "").ToString
                End If
            Else
                ' PerformClick goes through cmdSimpan_Click, so the form is cleared and refocused
                ' after the save, ready for the next serial.
                cmdSimpan.PerformClick()
            End If
        End If
    End Sub
End Class
