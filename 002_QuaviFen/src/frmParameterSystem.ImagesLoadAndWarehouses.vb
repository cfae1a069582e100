' Saves three pictures from the form into MSYSTEM, prepares the settings form when it loads, and
' drives the warehouse code boxes. Each UpdateGambar routine opens the shared connection CN
' through OpenConnection and uses a fallback picture when the edited one is empty. It then encodes
' the picture as JPEG bytes, writes them with a parameterised UPDATE and closes CN. The load
' handler fills the level combos from MLEVEL, calls RefreshData, and shows or hides controls based
' on MSYSTEM flags and the current user name. Each warehouse box lists MGUDANG rows of one TIPE
' from its button or F1, moves focus along a fixed chain on Enter, and looks up the warehouse NAMA
' into a paired box when its code changes.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors.Controls
Imports System.IO
Imports MySql.Data.MySqlClient
Imports System.Drawing.Imaging

Partial Public Class frmParameterSystem
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Writes the login background picture into MSYSTEM.LOGIN_BG. It is the only one of the three
    ''' image writers that resizes the picture before encoding it.
    ''' </summary>
    Private Sub UpdateGambar2()
        Dim sOC() As String
        ' OpenConnection returns a status string separated by semicolons: the first field is the
        ' status code and the second is a message.
        sOC = OpenConnection().Split(";"c)
        ' A status of "0" or "1" counts as failure here. The message in sOC(1) is shown and the
        ' routine returns before any command is built on CN.
        If sOC(0) = "0" OrElse sOC(0) = "1" Then
            MsgBox(sOC(1))
            Exit Sub
        End If
        Dim cmd As MySqlCommand = CN.CreateCommand()
        Dim bytes As Byte()
        ' The UPDATE has no WHERE clause, so LOGIN_BG is set on every row in MSYSTEM.
        cmd.CommandText = "UPDATE MSYSTEM SET LOGIN_BG=@Gambar"

        ' If the user left PictureEdit3 empty, the picture in PictureEdit4 is copied in and stored
        ' instead.
        If PictureEdit3.Image Is Nothing Then
            PictureEdit3.Image = PictureEdit4.Image
        End If

        Try
            Using ms As New MemoryStream()
            ' ResizeImage is asked for a 623 by 362 bitmap. The Using block disposes that resized
            ' copy once it has been saved as JPEG into the memory stream, and the picture still
            ' shown in PictureEdit3 is not disposed.
            Using myBitmap As Bitmap = ResizeImage(PictureEdit3.Image, 623, 362)
                myBitmap.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)
            End Using
            ' The encoded bytes are taken from the stream after the bitmap is released. The stream
            ' itself stays usable until its own Using block ends.
            bytes = ms.ToArray()
            ms.Close()
            End Using

            ' The JPEG bytes go in as a binary parameter value rather than as text in the SQL.
            cmd.Parameters.AddWithValue("@Gambar", bytes)

            cmd.ExecuteNonQuery()

        Catch ex As Exception
            ' Any failure from the resize, the encoding or the UPDATE is only reported in a
            ' message box. The caller is not told that the update failed.
            MessageBox.Show(ex.Message)
        End Try
        ' These lines sit after the Try block, so the command is disposed and CN is closed whether
        ' the update succeeded or an exception was caught.
        cmd.Dispose()
        CN.Close()
    End Sub
    ''' <summary>
    ''' Writes the sales watermark picture into MSYSTEM.WATERMARK_JUAL_IMAGE. The steps match
    ''' UpdateGambar2, except that the picture is stored at its own size with no resize.
    ''' </summary>
    Private Sub UpdateGambar3()
        Dim sOC() As String
        sOC = OpenConnection().Split(";"c)
        If sOC(0) = "0" OrElse sOC(0) = "1" Then
            MsgBox(sOC(1))
            Exit Sub
        End If
        Dim cmd As MySqlCommand = CN.CreateCommand()
        Dim bytes As Byte()
        cmd.CommandText = "UPDATE MSYSTEM SET WATERMARK_JUAL_IMAGE=@Gambar"

        ' When picWatermarkJual is empty, the picture from PictureEdit8 is copied in and used as
        ' the stored value.
        If picWatermarkJual.Image Is Nothing Then
            picWatermarkJual.Image = PictureEdit8.Image
        End If

        Try
            Dim ms As New MemoryStream()
            ' The displayed image is cast straight to Bitmap. If it is some other Image type,
            ' CType throws. If both picture boxes are empty, Save fails on Nothing. Either
            ' exception lands in the Catch below.
            Dim myBitmap As Bitmap = CType(picWatermarkJual.Image, Bitmap)
            ' The image is re-encoded as JPEG whatever format it was loaded from.
            myBitmap.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)
            bytes = ms.ToArray()
            ms.Close()

            cmd.Parameters.AddWithValue("@Gambar", bytes)

            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        cmd.Dispose()
        CN.Close()
    End Sub
    ''' <summary>
    ''' Writes the logistics logo into MSYSTEM.LOGO_LOGISTIK. The same open, fallback, encode,
    ''' update and close steps are used, with no resizing.
    ''' </summary>
    Private Sub UpdateGambar4()
        Dim sOC() As String
        sOC = OpenConnection().Split(";"c)
        If sOC(0) = "0" OrElse sOC(0) = "1" Then
            MsgBox(sOC(1))
            Exit Sub
        End If


        Dim cmd As MySqlCommand = CN.CreateCommand()
        Dim bytes As Byte()
        cmd.CommandText = "UPDATE MSYSTEM SET LOGO_LOGISTIK=@Gambar"

        ' PictureEdit9 supplies the fallback picture when PictureEdit10 holds none.
        If PictureEdit10.Image Is Nothing Then
            PictureEdit10.Image = PictureEdit9.Image
        End If

        Try
            Dim ms As New MemoryStream()
            Dim myBitmap As Bitmap = CType(PictureEdit10.Image, Bitmap)
            myBitmap.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)
            bytes = ms.ToArray()
            ms.Close()

            cmd.Parameters.AddWithValue("@Gambar", bytes)

            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        cmd.Dispose()
        CN.Close()
    End Sub
    ''' <summary>
    ''' Sets up the form before it is shown. It loads the toolbar icons and the level lists, calls
    ''' RefreshData, then shows or hides controls from MSYSTEM flags and the user name, and leaves
    ''' the backstage view disabled.
    ''' </summary>
    Private Sub frmParameterSystem_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The three command buttons share frmUtama's ToolbarImageList2 and pick icons by index: 2
        ' for Ubah, 6 for Simpan and 7 for Keluar.
        cmdUbah.ImageList = frmUtama.ToolbarImageList2
        cmdUbah.ImageIndex = 2

        cmdSimpan.ImageList = frmUtama.ToolbarImageList2
        cmdSimpan.ImageIndex = 6

        cmdKeluar.ImageList = frmUtama.ToolbarImageList2
        cmdKeluar.ImageIndex = 7


        ' Only cboAuthorized1 is cleared before the loop. The other five combos are filled without
        ' clearing first.
        cboAuthorized1.Properties.Items.Clear()
        Dim ds As New DataSet
        ' DISTINCT keeps each level value once in the query result before it is added to the
        ' lists.
        ds = GetDataSet("MLEVEL", "SELECT DISTINCT LVL FROM MLEVEL")
        If ds.Tables("MLEVEL").Rows.Count > 0 Then
            Dim i As Integer
            For i = 0 To ds.Tables("MLEVEL").Rows.Count - 1
                ' Every level is upper-cased and added to all six combos, so the three
                ' authorised-level combos and the three pop-up-level combos offer the same list.
                cboAuthorized1.Properties.Items.Add(ds.Tables("MLEVEL").Rows(i)("LVL").ToString.ToUpper)
                cboAuthorized2.Properties.Items.Add(ds.Tables("MLEVEL").Rows(i)("LVL").ToString.ToUpper)
                cboAuthorized3.Properties.Items.Add(ds.Tables("MLEVEL").Rows(i)("LVL").ToString.ToUpper)

                cboPopUpLevel1.Properties.Items.Add(ds.Tables("MLEVEL").Rows(i)("LVL").ToString.ToUpper)
                cboPopUpLevel2.Properties.Items.Add(ds.Tables("MLEVEL").Rows(i)("LVL").ToString.ToUpper)
                cboPopUpLevel3.Properties.Items.Add(ds.Tables("MLEVEL").Rows(i)("LVL").ToString.ToUpper)

            Next
        End If

        ' When MSYSTEM.MULTI_CABANG reads "1", the cboMLogin_GD combo and its two labels are
        ' hidden.
        If (GetFieldValue("MSYSTEM", "", "MULTI_CABANG", "")).ToString = "1" Then
            LabelControl168.Visible = False
            LabelControl167.Visible = False
            cboMLogin_GD.Visible = False
        End If

        ' RefreshData runs after the level combos are filled and before the visibility rules below
        ' are applied.
        RefreshData()

        ' The user name is upper-cased before the compare, so "adm", "Adm" and "ADM" all show the
        ' two panels.
        If sUserName.ToUpper = "ADM" Then
            PanelControl1.Visible = True
            PanelControl3.Visible = True
        Else
            PanelControl1.Visible = False
            PanelControl3.Visible = False
        End If
        ' The backstage view starts disabled, with its first tab selected.
        BackstageViewControl1.Enabled = False
        BackstageViewControl1.SelectedTabIndex = 0

        ' An AD3 value of 0 shows the NPWP box, the PKP date and their four labels, and any other
        ' number hides them. CInt throws if the stored value cannot be converted to a number.
        If CInt(GetFieldValue("MSYSTEM", "", "AD3", "")) = 0 Then
            LabelControl193.Visible = True
            LabelControl194.Visible = True
            LabelControl195.Visible = True
            LabelControl196.Visible = True
            txtNPWP.Visible = True
            dtTglPKP.Visible = True
        Else
            LabelControl193.Visible = False
            LabelControl194.Visible = False
            LabelControl195.Visible = False
            LabelControl196.Visible = False
            txtNPWP.Visible = False
            dtTglPKP.Visible = False
        End If

        ' The sixth backstage tab is visible only when AD7 equals 1.
        If CInt(GetFieldValue("MSYSTEM", "", "AD7", "")) = 1 Then
            BackstageViewTabItem6.Visible = True
        Else
            BackstageViewTabItem6.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Keeps the tab control filling the form, with PanelControl2 pinned to the bottom. For
    ''' example, a form 600 high with a 50-high panel gives DETab a height of 530 and puts the
    ''' panel's top at 550. DETab's width is always 20 less than the form's.
    ''' </summary>
    Private Sub frmParameterSystem_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        DETab.Width = Width - 20
        DETab.Height = Height - PanelControl2.Height - 20
        PanelControl2.Top = Height - PanelControl2.Height
    End Sub

    ''' <summary>
    ''' The edit button opens a prompt listing KODE and NAMA from MGUDANG rows with TIPE '0', with
    ''' columns 100 and 230 wide. When ShowPrompt returns True, the first entry of sValues is
    ''' written into the box.
    ''' </summary>
    Private Sub txtGD0_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD0.ButtonClick
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE TIPE='0'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, False, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' Setting Text here fires txtGD0_EditValueChanged, which fills in the matching
            ' warehouse name.
            txtGD0.Text = sValues(0)
        End If
    End Sub
    Private Sub txtGD0_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGD0.EditValueChanged
        ' The typed code is passed through MySqlHelper.EscapeString before it goes into the filter
        ' text. The lookup is limited to TIPE '0', so a code that exists only under another TIPE
        ' gets no name from this filter.
        txtNamaGD0.Text = (GetFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(txtGD0.Text) & "' AND TIPE='0'", "NAMA", "")).ToString
    End Sub
    ''' <summary>
    ''' Enter moves focus down the chain txtGD0 to txtGD7, and F1 opens the same prompt as the edit
    ''' button.
    ''' </summary>
    Private Sub txtGD0_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD0.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD1.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE TIPE='0'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, False, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtGD0.Text = sValues(0)
            End If
        End If
    End Sub
    Private Sub txtGD1_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD1.ButtonClick
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE TIPE='0'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, False, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtGD1.Text = sValues(0)
        End If
    End Sub
    Private Sub txtGD1_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGD1.EditValueChanged
        ' Each txtGDn box has its own EditValueChanged handler that looks up the name into
        ' txtNamaGDn, using the same TIPE '0' filter as txtGD0.
        txtNamaGD1.Text = (GetFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(txtGD1.Text) & "' AND TIPE='0'", "NAMA", "")).ToString
    End Sub
    Private Sub txtGD1_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The focus chain continues here from txtGD1 to txtGD2.
            txtGD2.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE TIPE='0'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, False, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtGD1.Text = sValues(0)
            End If
        End If
    End Sub
    Private Sub txtGD2_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD2.ButtonClick
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE TIPE='0'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, False, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtGD2.Text = sValues(0)
        End If
    End Sub
    Private Sub txtGD2_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGD2.EditValueChanged
        txtNamaGD2.Text = (GetFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(txtGD2.Text) & "' AND TIPE='0'", "NAMA", "")).ToString
    End Sub
    Private Sub txtGD2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD2.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD3.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE TIPE='0'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, False, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtGD2.Text = sValues(0)
            End If
        End If
    End Sub
    Private Sub txtGD3_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD3.ButtonClick
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE TIPE='0'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, False, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtGD3.Text = sValues(0)
        End If
    End Sub
    Private Sub txtGD3_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGD3.EditValueChanged
        ' The same name lookup as the other txtGDn boxes, writing into txtNamaGD3.
        txtNamaGD3.Text = (GetFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(txtGD3.Text) & "' AND TIPE='0'", "NAMA", "")).ToString
    End Sub
    Private Sub txtGD3_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD3.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD4.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE TIPE='0'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, False, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtGD3.Text = sValues(0)
            End If
        End If
    End Sub
    Private Sub txtGD4_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD4.ButtonClick
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE TIPE='0'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, False, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtGD4.Text = sValues(0)
        End If
    End Sub
    Private Sub txtGD4_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGD4.EditValueChanged
        txtNamaGD4.Text = (GetFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(txtGD4.Text) & "' AND TIPE='0'", "NAMA", "")).ToString
    End Sub
    Private Sub txtGD4_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD4.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in txtGD4 moves on to txtGD5.
            txtGD5.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE TIPE='0'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, False, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtGD4.Text = sValues(0)
            End If
        End If
    End Sub
    Private Sub txtGD5_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD5.ButtonClick
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE TIPE='0'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, False, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtGD5.Text = sValues(0)
        End If
    End Sub
    Private Sub txtGD5_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGD5.EditValueChanged
        txtNamaGD5.Text = (GetFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(txtGD5.Text) & "' AND TIPE='0'", "NAMA", "")).ToString
    End Sub
    Private Sub txtGD5_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD5.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD6.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE TIPE='0'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, False, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtGD5.Text = sValues(0)
            End If
        End If
    End Sub
    Private Sub txtGD6_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD6.ButtonClick
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE TIPE='0'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, False, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtGD6.Text = sValues(0)
        End If
    End Sub
    Private Sub txtGD6_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGD6.EditValueChanged
        txtNamaGD6.Text = (GetFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(txtGD6.Text) & "' AND TIPE='0'", "NAMA", "")).ToString
    End Sub
    Private Sub txtGD6_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD6.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in txtGD6 moves on to txtGD7.
            txtGD7.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE TIPE='0'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, False, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtGD6.Text = sValues(0)
            End If
        End If
    End Sub
    Private Sub txtGD7_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD7.ButtonClick
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE TIPE='0'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, False, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtGD7.Text = sValues(0)
        End If
    End Sub
    Private Sub txtGD7_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGD7.EditValueChanged
        txtNamaGD7.Text = (GetFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(txtGD7.Text) & "' AND TIPE='0'", "NAMA", "")).ToString
    End Sub
    Private Sub txtGD7_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD7.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' txtGD7 ends the chain: Enter moves focus to txtTipeBayar instead of another
            ' warehouse box.
            txtTipeBayar.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE TIPE='0'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, False, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtGD7.Text = sValues(0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' txtGD9 uses the same TIPE '0' prompt as the txtGD0 to txtGD7 boxes.
    ''' </summary>
    Private Sub txtGD9_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD9.ButtonClick
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE TIPE='0'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, False, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtGD9.Text = sValues(0)
        End If
    End Sub
    Private Sub txtGD9_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD9.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in txtGD9 also sends focus to txtTipeBayar, the same target as txtGD7.
            txtTipeBayar.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE TIPE='0'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, False, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtGD9.Text = sValues(0)
            End If
        End If
    End Sub
    Private Sub txtGD9_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGD9.EditValueChanged
        ' Fills txtNamaGD9 from the code in txtGD9, with the same escaping and TIPE '0' filter as
        ' the others.
        txtNamaGD9.Text = (GetFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(txtGD9.Text) & "' AND TIPE='0'", "NAMA", "")).ToString
    End Sub

    ''' <summary>
    ''' The main-warehouse box offers TIPE '0' warehouses, like the txtGD boxes.
    ''' </summary>
    Private Sub txtGDUtama_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGDUtama.ButtonClick
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE TIPE='0'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, False, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtGDUtama.Text = sValues(0)
        End If

    End Sub
    Private Sub txtGDUtama_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGDUtama.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves from the main warehouse to the internal warehouse box, and from there to
            ' the external one.
            txtGDInternal.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE TIPE='0'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, False, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtGDUtama.Text = sValues(0)
            End If
        End If
    End Sub
    Private Sub txtGDUtama_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGDUtama.EditValueChanged
        ' Shows the name for the code in txtGDUtama, and only when that code is a TIPE '0'
        ' warehouse.
        txtNamaGDUtama.Text = (GetFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(txtGDUtama.Text) & "' AND TIPE='0'", "NAMA", "")).ToString
    End Sub

    ''' <summary>
    ''' The internal and external boxes list MGUDANG rows with TIPE '1' instead of '0'.
    ''' </summary>
    Private Sub txtGDInternal_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGDInternal.ButtonClick
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE TIPE='1'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, False, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtGDInternal.Text = sValues(0)
        End If
    End Sub
    Private Sub txtGDInternal_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGDInternal.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGDExternal.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE TIPE='1'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, False, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtGDInternal.Text = sValues(0)
            End If
        End If
    End Sub
    Private Sub txtGDInternal_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGDInternal.EditValueChanged
        ' The name lookup also filters on TIPE '1', so a TIPE '0' code typed here finds no row
        ' under this filter.
        txtNamaGDInternal.Text = (GetFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(txtGDInternal.Text) & "' AND TIPE='1'", "NAMA", "")).ToString
    End Sub
    ''' <summary>
    ''' The external warehouse button uses the same TIPE '1' prompt and copies the chosen code from
    ''' sValues(0).
    ''' </summary>
    Private Sub txtGDExternal_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGDExternal.ButtonClick
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE TIPE='1'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, False, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtGDExternal.Text = sValues(0)
        End If
    End Sub
End Class
