' Holds application-wide state that forms share: a MySQL connection and command objects, user
' name, password and level strings, many flags, and the results of lookups. It also provides
' helpers that drive shared dialogs. The two prompt functions fill a settings structure (Prompts
' or Prompts2), open a lookup form modally and copy the chosen row into sValues, which callers
' then read by column index. ShowReportRibbon loads one or two saved report layouts, repoints
' their ODBC source and fills named controls, then either prints them at once or shows a preview.
' ShowChart builds chart series from a query result.
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraCharts
Imports System.IO
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports System.Runtime.InteropServices

Partial Module ModulGlobal
    Public CON As MySqlConnection
    Public sUserName As String
    Public sPassword As String
    Public iLevelUser As String

    Public sKASIR As String
    Public sThemes As String
    Public rsCMD As MySqlCommand
    Public rsCMD2 As MySqlCommand
    Public rsDA As MySqlDataAdapter
    Public rsDT As DataTable
    ''' <summary>
    ''' Unlike the other ADO.NET fields, which stay Nothing until some caller assigns them, this
    ''' DataSet exists from module start-up.
    ''' </summary>
    Public rsDS As DataSet = New DataSet()
    Public rsCB As MySqlCommandBuilder
    Public CONNECTION_STRING As String = ""
    ''' <summary>
    ''' Captured once from the process's command line when the module initializes.
    ''' </summary>
    Public CL_New As System.Collections.ObjectModel.ReadOnlyCollection(Of String) = My.Application.CommandLineArgs
    ''' <summary>
    ''' Starts as a one-element array holding an empty string, so reading index 0 before anything
    ''' reassigns it gives "" rather than failing.
    ''' </summary>
    Public CommandLineArgs() As String = {""}
    ''' <summary>
    ''' Receives the cell values of the row picked in ShowPrompt or ShowPromptBarang, indexed by
    ''' grid column position. VB bounds give 101 slots (0 to 100). Slots beyond the current grid's
    ''' last column keep whatever an earlier prompt left there.
    ''' </summary>
    Public sValues(100) As String
    Public sColumns(100) As String

    Public sRecordNumber As String
    ''' <summary>
    ''' Primary screen size, read once at module initialization, so later resolution changes are not
    ''' reflected here.
    ''' </summary>
    Public screenWidth As Integer = My.Computer.Screen.Bounds.Width
    Public screenHeight As Integer = My.Computer.Screen.Bounds.Height
    Public RANDOM_ID As String = ""
    Public bONLINE As Boolean = False
    Public sToko As String = ""
    Public sTokoPusat As String = ""
    Public bAdaToko As Boolean = False
    Public sAdaToko As String = ""
    Public bMultiToko As Boolean = False
    Public bAuthorized As Boolean = False
    Public bFormValid As Boolean = False
    Public bPOSada As Boolean = False
    Public bPOSHutang As Boolean = False
    Public bAdaPopup As Boolean = False
    ''' <summary>
    ''' Starts True, unlike the other flags in this group, which start False.
    ''' </summary>
    Public bHideHPP As Boolean = True
    Public bAdaPoin As Boolean = False
    Public bMenuLogistik As Boolean = False
    Public snNota As String = ""
    Public snKLP As String = ""
    Public snKode As String = ""
    Public snGD As String = ""
    Public snGDke As String = ""
    Public snHarga As Double = 0
    Public snHargaLama As Double = 0
    Public bCtrl_F4 As Boolean = False

    Public dumView As ViewType

    Public Prompts As sPrompt
    Public Prompts2 As sPrompt

    Public JFormDisc As eJTrans
    Public JFormBarcode As eJTrans
    Public enumInputSP As eInputSP
    Public BAHASA As eBahasa
    Public ReportData As sReport

    Public JTransReportRibbon As eJTrans
    Public BuktiReportRibbon As String = ""

    Public sCON_GL As String = ""
    Public bMultiCabang As Boolean = False
    Public sKANTOR As eKANTOR = eKANTOR.BELREVEX

    Public MouseIsDown As Boolean = False
    Public MouseIsDownLoc As Point = New Point
    ''' <summary>
    ''' Callers must read sValues right after a True result, because the next prompt call overwrites
    ''' it.
    ''' </summary>
    Public Function ShowPrompt(ByVal sJudul As String, ByVal sQuery As String, ByVal sTable As String, ByVal sHeader() As String, ByVal bWhere As Boolean,
                              ByVal sOrder As String(), ByVal iWidth() As Integer, ByVal bVisible() As Boolean, Optional sMaster As enumMaster = enumMaster.BUKAN_MASTER, Optional eJenisTrans As eJTrans = eJTrans.Master,
                              Optional iLIMIT As String = "", Optional sCON_STRING As String = "") As Boolean
        Try
            frmProgress2.Show()
            frmPrompt.Text = sJudul
            ' All settings are written to the module-level Prompts structure before the dialog
            ' opens, so they are in place by the time frmPrompt is shown.
            Prompts.sQuery = sQuery
            Prompts.sTable = sTable
            Prompts.sHeader = sHeader
            Prompts.bWhere = bWhere
            Prompts.sOrder = sOrder
            Prompts.iWidth = iWidth
            Prompts.bVisible = bVisible
            Prompts.eMaster = sMaster
            Prompts.eJenisTrans = eJenisTrans
            Prompts.sLimit = iLIMIT
            Prompts.sCON_STRING = sCON_STRING

            ' The hyperlink on the prompt form is visible only for lookups whose sMaster is
            ' anything other than BUKAN_MASTER.
            If sMaster = enumMaster.BUKAN_MASTER Then
                frmPrompt.HyperLinkEdit1.Visible = False
            Else
                frmPrompt.HyperLinkEdit1.Visible = True
            End If

            ' Modal and owned by frmUtama, so execution waits here until the user closes the
            ' prompt.
            If frmPrompt.ShowDialog(frmUtama) = System.Windows.Forms.DialogResult.OK Then
                ' Copies every column of the focused row. A database null becomes an empty string,
                ' and any other value is converted with CStr. A grid with more than 101 columns
                ' would run past sValues and end in the Catch.
                For I = 0 To frmPrompt.GridView1.Columns.Count - 1
                    Dim v As Object = frmPrompt.GridView1.GetRowCellValue(frmPrompt.GridView1.FocusedRowHandle, frmPrompt.GridView1.Columns(I))
                    sValues(I) = If(IsDBNull(v), String.Empty, CStr(v))
                Next
                ' An OK with an empty first cell skips the assignment, so the function returns its
                ' default value, False.
                If Not sValues(0) = "" Then
                    ShowPrompt = True
                End If
            Else
                ShowPrompt = False
            End If

            ' Both the progress form shown at entry and the prompt form are closed on the normal
            ' path.
            frmProgress2.Close()
            frmPrompt.Close()
        Catch ex As Exception When Err.Number <> 0
            MsgBox(Err.Description, MsgBoxStyle.Critical, "ShowPrompt")
            ShowPrompt = False
        End Try
    End Function

    ''' <summary>
    ''' Mirrors ShowPrompt but uses Prompts2 and frmPromptBarang, adds the bRelasi setting, and has
    ''' no progress form or master hyperlink.
    ''' </summary>
    Public Function ShowPromptBarang(ByVal sJudul As String, ByVal sQuery As String, ByVal sTable As String, ByVal sHeader() As String, ByVal bWhere As Boolean,
                              ByVal sOrder As String(), ByVal iWidth() As Integer, ByVal bVisible() As Boolean, Optional bRelasi As Boolean = False) As Boolean
        Try
            frmPromptBarang.Text = sJudul
            Prompts2.sQuery = sQuery
            Prompts2.sTable = sTable
            Prompts2.sHeader = sHeader
            Prompts2.bWhere = bWhere
            Prompts2.sOrder = sOrder
            Prompts2.iWidth = iWidth
            Prompts2.bVisible = bVisible
            Prompts2.bRelasi = bRelasi

            If frmPromptBarang.ShowDialog(frmUtama) = System.Windows.Forms.DialogResult.OK Then
                For I = 0 To frmPromptBarang.GridView1.Columns.Count - 1
                    Dim v As Object = frmPromptBarang.GridView1.GetRowCellValue(frmPromptBarang.GridView1.FocusedRowHandle, frmPromptBarang.GridView1.Columns(I))
                    sValues(I) = If(IsDBNull(v), String.Empty, CStr(v))
                Next
                If Not sValues(0) = "" Then
                    ShowPromptBarang = True
                End If
            Else
                ShowPromptBarang = False
            End If

            frmPromptBarang.Close()
        Catch ex As Exception When Err.Number <> 0
            MsgBox(Err.Description, MsgBoxStyle.Critical, "ShowPromptBarang")
            ShowPromptBarang = False
        End Try
    End Function

    Public Function GetPermission(ByVal sID As String) As Boolean
        Try
            ' Backslashes and single quotes are doubled in both the level and the ID before they
            ' are placed inside quoted SQL literals. The TAMPIL field of the matching MLEVEL row
            ' is converted to Boolean as the result. Any exception is swallowed, which leaves the
            ' default value, False.
            GetPermission = GetFieldValue("MLEVEL", "LVL='" & Replace(Replace(iLevelUser, "\", "\\"), "'", "''") & "' AND NAMA='" & Replace(Replace(sID, "\", "\\"), "'", "''") & "'", "TAMPIL", "")
        Catch ex As Exception

        End Try
    End Function

    Public Sub ShowReportRibbon(ByVal sReportPath As String, ByVal sFilter As String, ByVal sFormulaName As String(), ByVal sFormulaValue As String(), ByVal sTitle As String, ByVal bPrintDirect As Boolean, Optional bAdaDetil As Boolean = True,
                                Optional sReportPath2 As String = "", Optional sFilter2 As String = "", Optional ByVal sFormulaName2 As String() = Nothing, Optional ByVal sFormulaValue2 As String() = Nothing,
                                Optional JTrans As eJTrans = eJTrans.Master, Optional sFaktur As String = "", Optional bStruct As Boolean = False, Optional dJumlahRecord As Double = 1, Optional sTipeKertas As eTipeKertas = eTipeKertas.HalfContinousForm,
                                Optional WaterMark As String = "", Optional DB_LINK As String = "", Optional WaterMarkImage As Image = Nothing)
        Try
            Dim frm As New frmReportRibbon
            JTransReportRibbon = JTrans
            BuktiReportRibbon = sFaktur
            frm.Text = sTitle

            Dim rp1 As New DevExpress.XtraReports.UI.XtraReport
            Dim rp2 As New DevExpress.XtraReports.UI.XtraReport

            'PENTING! UNTUK CEGAH DOUBLE READER DATABASE
            rp1.LoadLayout(sReportPath)
            ' The layout loaded above carries its own ODBC adapter. Only that adapter's connection
            ' string is changed, so the report still runs its stored query, but against the DSN
            ' built here.
            Dim da As Odbc.OdbcDataAdapter = rp1.DataAdapter
            Dim Conn_String As String = da.SelectCommand.Connection.ConnectionString
            Dim OdbcCon_Builder As New Odbc.OdbcConnectionStringBuilder(Conn_String)
            ' Assigning ConnectionString replaces everything the builder parsed from the old
            ' string, so none of the layout's original connection settings survive. Only the
            ' second report, further down, leaves out DB_LINK.
            OdbcCon_Builder.ConnectionString = "DSN=" & sID & CL & DB_LINK
            da.SelectCommand.Connection.ConnectionString = OdbcCon_Builder.ConnectionString

            rp1.FilterString = sFilter
            rp1.PrintingSystem.ShowMarginsWarning = False
            rp1.PrinterName = DefaultPrinterName()
            frm.PrintControl1.PrintingSystem = rp1.PrintingSystem
            frm.PrintControl1.PrintingSystem.ShowMarginsWarning = False
            ' sFormulaName must be an array, and sFormulaValue must hold a value at each of its
            ' indexes. A name that FindControl cannot find returns Nothing, which throws; the
            ' error is shown in a message box and no report appears.
            If Not sFormulaName.Length < 1 Then
                For o = 0 To sFormulaName.Length - 1
                    ' The control named "sSN" is shown or hidden together with the detail band
                    ' instead of receiving text.
                    If sFormulaName(o) = "sSN" Then
                        rp1.FindControl(sFormulaName(o), True).Visible = bAdaDetil
                    Else
                        rp1.FindControl(sFormulaName(o), True).Text = sFormulaValue(o)
                    End If
                Next
            End If
            rp1.Bands(BandKind.Detail).Visible = bAdaDetil

            ' An empty WaterMark still overwrites any watermark text saved in the layout.
            rp1.Watermark.Text = WaterMark

            If Not WaterMarkImage Is Nothing Then
                rp1.Watermark.Image = WaterMarkImage
                ' The image watermark is drawn with transparency 90 so that it stays behind the
                ' report content.
                rp1.Watermark.ImageTransparency = 90
            End If

            ' The second report is loaded only when a path is given. In that case sFormulaName2
            ' must be an array, because its Length is read.
            If Not sReportPath2 = "" Then
                rp2.LoadLayout(sReportPath2)
                Dim da2 As Odbc.OdbcDataAdapter = rp2.DataAdapter
                Dim Conn_String2 As String = da2.SelectCommand.Connection.ConnectionString
                Dim OdbcCon_Builder2 As New Odbc.OdbcConnectionStringBuilder(Conn_String2)
                OdbcCon_Builder2.ConnectionString = "DSN=" & sID & CL
                da2.SelectCommand.Connection.ConnectionString = OdbcCon_Builder2.ConnectionString

                rp2.FilterString = sFilter2
                rp2.PrintingSystem.ShowMarginsWarning = False
                rp2.PrinterName = DefaultPrinterName()
                If Not sFormulaName2.Length < 1 Then
                    For o = 0 To sFormulaName2.Length - 1
                        rp2.FindControl(sFormulaName2(o), True).Text = sFormulaValue2(o)
                    Next
                End If
            End If

            If bStruct = True Then
                ' Gives a receipt-style page that is just tall enough. Multiplication binds first,
                ' so 1 is subtracted from the total detail height. For example, header 100, group
                ' header 30, footer 50 and detail 20 with 5 records give 100+30+50+80+(100-1)=359
                ' report units.
                rp1.PageHeight = rp1.Bands(BandKind.ReportHeader).HeightF + rp1.Bands(BandKind.GroupHeader).HeightF + rp1.Bands(BandKind.ReportFooter).HeightF + 80 + (rp1.Bands(BandKind.Detail).HeightF * dJumlahRecord - 1)

                If Not sReportPath2 = "" Then
                    rp2.PageHeight = rp2.Bands(BandKind.ReportHeader).HeightF + rp2.Bands(BandKind.GroupHeader).HeightF + rp2.Bands(BandKind.ReportFooter).HeightF + 80 + (rp2.Bands(BandKind.Detail).HeightF * dJumlahRecord - 1)
                End If
            End If

            ' Only FullContinousForm changes the paper; any other value keeps the paper size saved
            ' in the layout.
            If sTipeKertas = eTipeKertas.FullContinousForm Then
                rp1.PaperKind = System.Drawing.Printing.PaperKind.Letter
                If Not sReportPath2 = "" Then
                    rp2.PaperKind = System.Drawing.Printing.PaperKind.Letter
                End If
            End If

            If bPrintDirect = True Then
                ' With two reports, both documents are generated and the second one's pages are
                ' appended to the first. A single print job or preview then holds both, with page
                ' numbers continuing across them.
                If Not sReportPath2 = "" Then
                    rp1.CreateDocument()
                    rp2.CreateDocument()

                    rp1.Pages.AddRange(rp2.Pages)
                    rp1.PrintingSystem.ContinuousPageNumbering = True
                End If

                DevExpress.XtraReports.UI.XtraReportExtensions.Print(rp1)

                ' The UpdateCetakFaktur call is reached only after a direct print of a non-Master
                ' transaction; the preview path does not call it here.
                If Not JTrans = eJTrans.Master Then
                    UpdateCetakFaktur(JTrans, sFaktur)
                End If
            Else
                ' The preview needs a generated document. PrintControl1 was bound to rp1's
                ' printing system earlier, so the form shows these pages.
                rp1.CreateDocument()
                If Not sReportPath2 = "" Then
                    rp2.CreateDocument()

                    rp1.Pages.AddRange(rp2.Pages)
                    rp1.PrintingSystem.ContinuousPageNumbering = True
                End If

                ' Shown non-modally, so the Sub returns while the preview stays open.
                frm.Show(frmUtama)
                frm.Focus()
            End If

            ' Progress forms the caller may have opened are closed on both the print and preview
            ' paths.
            frmProgress.Close()
            frmProgress2.Close()
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Public Sub ShowChart(ByVal sFormTitle As String, ByVal sJudul As String(), ByVal sJudulAxisX As String, ByVal sJudulAxisY As String, ByVal sTable As String, ByVal sStatement As String, ByVal sNamaField As String(), ByVal sField As String(,),
                         Optional ByVal sView As ViewType = ViewType.Bar, Optional ByVal bRotasi As Boolean = False)
        Try
            Dim TITLE As ChartTitle
            ' Closing the default instance first means the property assignments below go to a
            ' fresh form, since VB re-creates a disposed default form on next access.
            frmChart.Close()
            frmChart.sFormTitle = sFormTitle
            frmChart.sJudul = sJudul
            frmChart.sJudulAxisX = sJudulAxisX
            frmChart.sJudulAxisY = sJudulAxisY
            frmChart.sTable = sTable
            frmChart.sStatement = sStatement
            frmChart.sNamaField = sNamaField
            frmChart.sField = sField
            frmChart.CC.Series.Clear()
            frmChart.CC.Titles.Clear()

            dumView = sView

            ' This local DataSet hides the module-level rsDT; the query is read by GetDataSet into
            ' a table named sTable.
            Dim rsDT As DataSet = New DataSet()
            rsDT = GetDataSet(sTable, sStatement)
            ' If the query returns no rows, nothing is built or shown, and no message appears.
            If rsDT.Tables(sTable).Rows.Count > 0 Then
                For I = 0 To sNamaField.Length - 1
                    Dim sNamaParameterX As String = ""
                    Dim sNamaParameterY As String = ""
                    For o = 0 To sField.Length - 1
                        If o = 0 Then
                            sNamaParameterX = sField(I, 0)
                        End If
                        If o = 1 Then
                            sNamaParameterY = sField(I, 1)
                        End If
                    Next
                    Dim ser As Series
                    ser = New Series(sNamaField(I), sView)
                    For X As Integer = 0 To rsDT.Tables(sTable).Rows.Count - 1
                        ' One point is added per result row, with both the argument and the value
                        ' passed as strings.
                        ser.Points.Add(New SeriesPoint(rsDT.Tables(sTable).Rows(X).Item(sNamaParameterX).ToString, rsDT.Tables(sTable).Rows(X).Item(sNamaParameterY).ToString))
                    Next
                    frmChart.CC.Series.AddRange(New Series() {ser})

                    ' Point labels show the values as numbers with no decimal places.
                    ser.PointOptions.PointView = PointView.Values
                    ser.PointOptions.ValueNumericOptions.Format = NumericFormat.Number
                    ser.PointOptions.ValueNumericOptions.Precision = 0
                Next

                ' The view is classified by its enum name. 3D pie, doughnut and funnel views get a
                ' SimpleDiagram3D; other 3D views get an XYDiagram3D. Both are set up for mouse
                ' rotation, scrolling and 200% zoom. Non-3D views get a scrollable, zoomable
                ' XYDiagram.
                If sView.ToString.Contains("3D") Then
                    If sView.ToString.Contains("Doughnut") OrElse sView.ToString.Contains("Pie") OrElse sView.ToString.Contains("Funnel") Then

                        Dim diagram As SimpleDiagram3D
                        diagram = CType(frmChart.CC.Diagram, SimpleDiagram3D)
                        diagram.RuntimeRotation = True
                        diagram.RuntimeScrolling = True
                        diagram.RuntimeZooming = True
                        diagram.ZoomPercent = 200
                        diagram.RotationAngleX = -1
                        diagram.RotationAngleY = -1
                        diagram.RotationAngleZ = -1
                        diagram.RotationOrder = RotationOrder.XYZ 'you can change to ZYX
                        diagram.RotationType = RotationType.UseMouseStandard
                    Else
                        Dim diagram As XYDiagram3D
                        diagram = CType(frmChart.CC.Diagram, XYDiagram3D)
                        diagram.RuntimeRotation = True
                        diagram.RuntimeScrolling = True
                        diagram.RuntimeZooming = True
                        diagram.ZoomPercent = 200
                        diagram.RotationAngleX = -1
                        diagram.RotationAngleY = -1
                        diagram.RotationAngleZ = -1
                        diagram.RotationOrder = RotationOrder.XYZ 'you can change to ZYX
                        diagram.RotationType = RotationType.UseMouseStandard
                    End If
                Else
                    Dim diagram As XYDiagram
                    diagram = CType(frmChart.CC.Diagram, XYDiagram)
                    diagram.EnableAxisXScrolling = True
                    diagram.EnableAxisYScrolling = True
                    diagram.EnableAxisXZooming = True
                    diagram.EnableAxisYZooming = True
                    diagram.PaneLayoutDirection = PaneLayoutDirection.Vertical

                    ' bRotasi swaps the axes, for example to give horizontal bars.
                    diagram.Rotated = bRotasi
                    diagram.AxisX.Title.Visible = True
                    diagram.AxisY.Title.Visible = True

                    diagram.AxisX.Title.Text = sJudulAxisX
                    diagram.AxisY.Title.Text = sJudulAxisY
                    diagram.AxisY.NumericOptions.Format = NumericFormat.Number
                    diagram.AxisY.NumericOptions.Precision = 0
                End If

                TITLE = New ChartTitle
                ' sJudul(0) is read before the Length check below, so an empty sJudul throws and
                ' the error is shown in a message box. The first title is the main one in 16-point
                ' type, and any further entries become 10-point subtitles.
                TITLE.Text = sJudul(0)
                frmChart.CC.Titles.Add(TITLE)

                frmChart.CC.Titles(0).Font = New Font("TAHOMA", 16)
                If sJudul.Length > 0 Then
                    For X As Integer = 1 To sJudul.Length - 1
                        TITLE = New ChartTitle
                        TITLE.Text = sJudul(X)
                        frmChart.CC.Titles.Add(TITLE)

                        frmChart.CC.Titles(X).Font = New Font("TAHOMA", 10)
                    Next
                End If

                ' The legend is hidden. Its position settings only take effect if something later
                ' makes it visible.
                frmChart.CC.Legend.Visible = False
                frmChart.CC.Legend.AlignmentHorizontal = LegendAlignmentHorizontal.Center
                frmChart.CC.Legend.AlignmentVertical = LegendAlignmentVertical.BottomOutside
                frmChart.CC.Legend.Direction = LegendDirection.LeftToRight

                ' When the chart is printed, it is stretched to fill the page.
                frmChart.CC.OptionsPrint.SizeMode = DevExpress.XtraCharts.Printing.PrintSizeMode.Stretch

                frmChart.Show(frmUtama)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Function DefaultPrinterName() As String
        ' A new PrinterSettings starts with the system default printer, so its name is returned.
        ' Any exception yields an empty string.
        Dim oPS As New System.Drawing.Printing.PrinterSettings

        Try
            DefaultPrinterName = oPS.PrinterName
        Catch ex As Exception
            DefaultPrinterName = ""
        Finally
            oPS = Nothing
        End Try
    End Function

    Private OutputStream As StreamWriter

    ''' <summary>
    ''' Bit flags for the dwFlags member of the blur-behind structure; they can be combined with Or.
    ''' </summary>
    Public Const DWM_BB_ENABLE As Integer = 1
    Public Const DWM_BB_BLURREGION As Integer = 2
    Public Const DWM_BB_TRANSITIONONMAXIMIZED As Integer = 4

    ''' <summary>
    ''' PreserveSig:=False turns a failing HRESULT into a .NET exception, which is why the import is
    ''' declared as a Sub.
    ''' </summary>
    <DllImport("dwmapi.dll", PreserveSig:=False)>
    Private Sub DwmEnableBlurBehindWindow(hWnd As IntPtr, ByRef pBlurBehind As DWM_BLURBEHIND)
    End Sub
End Module
