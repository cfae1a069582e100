' Clears chosen groups of database tables after the user ticks check boxes on this form. Three
' parent check boxes fan out to their children: CheckEdit33 sets CheckEdit1 to CheckEdit11 and
' CheckEdit34; CheckEdit34 sets the trading boxes and CheckEdit44; CheckEdit44 sets the service
' boxes. Pressing SimpleButton1 runs HapusData, which reads each box in a fixed order and hands
' DELETE or UPDATE text to ExecuteSQL through the shared sSQL variable. The click handler then
' unticks the three parents so the cascade clears the children before the completion message is
' shown.
Imports BELREVEX.CELLULAR
Public Class frmHapusData
    ''' <summary>
    ''' Escape closes the form from any focused control only if the form receives key events before
    ''' its controls, which depends on KeyPreview being set outside this code.
    ''' </summary>
    Private Sub frmHapusData_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Prepares the buttons and the date range each time the form opens; nothing in HapusData reads
    ''' the two date editors, so the deletes are never limited by these dates.
    ''' </summary>
    Private Sub frmHapusData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both buttons share the main form's toolbar image list and differ only by index.
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5

        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        ' DateSerial with day 1 gives the first day of the current month at midnight, so opening
        ' the form on any day of a month gives a range from day 1 of that month up to the present
        ' moment.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
    End Sub

    ''' <summary>
    ''' Runs the whole delete pass and then resets the parent boxes. Because HapusData catches its
    ''' own exceptions, this handler always reaches the reset, the progress close and the "Proses
    ''' Completed" message, even after an error message has been shown.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        ' frmProgress2 is shown without blocking, and HapusData then runs on the same thread until
        ' it returns.
        frmProgress2.Show()
        HapusData()
        ' Setting a parent to False raises its CheckedChanged handler only when the value really
        ' changes. If CheckEdit33 was already False and the user ticked only CheckEdit1, that box
        ' stays ticked after the run.
        CheckEdit33.Checked = False
        CheckEdit34.Checked = False
        CheckEdit44.Checked = False
        frmProgress2.Close()
        MsgBox("Proses Completed", MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Walks the check boxes top to bottom and, for each ticked one, empties the matching tables
    ''' with no WHERE clause except on TJUALA. All steps share one Try, so the first exception skips
    ''' every later group while the groups already run stay deleted.
    ''' </summary>
    Private Sub HapusData()
        Try
            ' Master-data group: each box maps to exactly one table and one ExecuteSQL call.
            If CheckEdit1.Checked = True Then
                sSQL = "DELETE FROM MGUDANG;"
                ExecuteSQL(sSQL)
            End If
            If CheckEdit2.Checked = True Then
                sSQL = "DELETE FROM MSATUAN;"
                ExecuteSQL(sSQL)
            End If
            If CheckEdit3.Checked = True Then
                sSQL = "DELETE FROM MKLPBARANG;"
                ExecuteSQL(sSQL)
            End If
            If CheckEdit4.Checked = True Then
                sSQL = "DELETE FROM MBARANG;"
                ExecuteSQL(sSQL)
            End If
            If CheckEdit5.Checked = True Then
                sSQL = "DELETE FROM MKLPHARGA;"
                ExecuteSQL(sSQL)
            End If
            If CheckEdit6.Checked = True Then
                sSQL = "DELETE FROM MKLPSUPPLIER;"
                ExecuteSQL(sSQL)
            End If
            If CheckEdit7.Checked = True Then
                sSQL = "DELETE FROM MSUPPLIER;"
                ExecuteSQL(sSQL)
            End If
            If CheckEdit8.Checked = True Then
                sSQL = "DELETE FROM MSALESMAN;"
                ExecuteSQL(sSQL)
            End If
            If CheckEdit9.Checked = True Then
                sSQL = "DELETE FROM MKLPPELANGGAN;"
                ExecuteSQL(sSQL)
            End If
            If CheckEdit10.Checked = True Then
                sSQL = "DELETE FROM MPELANGGAN;"
                ExecuteSQL(sSQL)
            End If
            If CheckEdit11.Checked = True Then
                sSQL = "DELETE FROM MTIPEBAYAR;"
                ExecuteSQL(sSQL)
            End If
            '-------------------------TRANSAKSI TRADING----------------------------
            If CheckEdit12.Checked = True Then
                ' Multi-table groups join several statements with vbCrLf into one text and pass it
                ' in a single ExecuteSQL call, in the order written, here C then B then A.
                sSQL = "DELETE FROM TPERSEDIAANAWALC;" & vbCrLf
                sSQL = sSQL & "DELETE FROM TPERSEDIAANAWALB;" & vbCrLf
                sSQL = sSQL & "DELETE FROM TPERSEDIAANAWALA;" & vbCrLf

                ExecuteSQL(sSQL)
            End If
            If CheckEdit13.Checked = True Then
                sSQL = "DELETE FROM TTRANSFERGUDANGC;" & vbCrLf
                sSQL = sSQL & "DELETE FROM TTRANSFERGUDANGB;" & vbCrLf
                sSQL = sSQL & "DELETE FROM TTRANSFERGUDANGA;" & vbCrLf
                ExecuteSQL(sSQL)
            End If
            If CheckEdit14.Checked = True Then
                sSQL = "DELETE FROM TADJUSTMENTSTOCKC;" & vbCrLf
                sSQL = sSQL & "DELETE FROM TADJUSTMENTSTOCKB;" & vbCrLf
                sSQL = sSQL & "DELETE FROM TADJUSTMENTSTOCKA;" & vbCrLf
                ExecuteSQL(sSQL)
            End If
            If CheckEdit15.Checked = True Then
                sSQL = "DELETE FROM TBELIC;" & vbCrLf
                sSQL = sSQL & "DELETE FROM TBELIB;" & vbCrLf
                sSQL = sSQL & "DELETE FROM TBELIA;" & vbCrLf
                ExecuteSQL(sSQL)
            End If
            If CheckEdit16.Checked = True Then
                sSQL = "DELETE FROM TJUALC;" & vbCrLf
                sSQL = sSQL & "DELETE FROM TJUALB;" & vbCrLf
                ' Only TJUALA rows with JFORM equal to 1 are removed, while TJUALC and TJUALB are
                ' emptied completely.
                sSQL = sSQL & "DELETE FROM TJUALA WHERE JFORM=1;" & vbCrLf
                ExecuteSQL(sSQL)
            End If
            If CheckEdit18.Checked = True Then
                sSQL = "DELETE FROM TTUKARTAMBAHC;" & vbCrLf
                sSQL = sSQL & "DELETE FROM TTUKARTAMBAHB;" & vbCrLf
                sSQL = sSQL & "DELETE FROM TTUKARTAMBAHA;" & vbCrLf
                ExecuteSQL(sSQL)
            End If
            If CheckEdit19.Checked = True Then
                sSQL = "DELETE FROM TTUKARSNBELI;" & vbCrLf
                ExecuteSQL(sSQL)
            End If
            If CheckEdit20.Checked = True Then
                sSQL = "DELETE FROM TTUKARSNJUAL;" & vbCrLf
                ExecuteSQL(sSQL)
            End If
            If CheckEdit21.Checked = True Then

                ' This box clears two families of tables in two separate ExecuteSQL calls; the
                ' second family is also cleared again by CheckEdit45 in the service section when
                ' that box is ticked.
                sSQL = "DELETE FROM TRETURBELIC;" & vbCrLf
                sSQL = sSQL & "DELETE FROM TRETURBELIB;" & vbCrLf
                sSQL = sSQL & "DELETE FROM TRETURBELIA;" & vbCrLf
                ExecuteSQL(sSQL)
                sSQL = "DELETE FROM TRETURBELI2C;" & vbCrLf
                sSQL = sSQL & "DELETE FROM TRETURBELI2B;" & vbCrLf
                sSQL = sSQL & "DELETE FROM TRETURBELI2A;" & vbCrLf
                ExecuteSQL(sSQL)
            End If
            If CheckEdit22.Checked = True Then
                sSQL = "DELETE FROM TRETURJUALC;" & vbCrLf
                sSQL = sSQL & "DELETE FROM TRETURJUALB;" & vbCrLf
                sSQL = sSQL & "DELETE FROM TRETURJUALA;" & vbCrLf
                ExecuteSQL(sSQL)
                sSQL = "DELETE FROM TRETURJUAL2C;" & vbCrLf
                sSQL = sSQL & "DELETE FROM TRETURJUAL2B;" & vbCrLf
                sSQL = sSQL & "DELETE FROM TRETURJUAL2A;" & vbCrLf
                ExecuteSQL(sSQL)
            End If
            If CheckEdit23.Checked = True Then
                ' For this group the A table is listed first, then B, then C, unlike the C-first
                ' order used in most groups above.
                sSQL = "DELETE FROM TTERIMARETURA;" & vbCrLf
                sSQL = sSQL & "DELETE FROM TTERIMARETURB;" & vbCrLf
                sSQL = sSQL & "DELETE FROM TTERIMARETURC;" & vbCrLf
                ExecuteSQL(sSQL)

                sSQL = "DELETE FROM TTERIMARETUR2A;" & vbCrLf
                sSQL = sSQL & "DELETE FROM TTERIMARETUR2B;" & vbCrLf
                ExecuteSQL(sSQL)
            End If
            If CheckEdit24.Checked = True Then
                sSQL = "DELETE FROM TGANTIRETURA;" & vbCrLf
                sSQL = sSQL & "DELETE FROM TGANTIRETURB;" & vbCrLf
                sSQL = sSQL & "DELETE FROM TGANTIRETURC;" & vbCrLf
                ExecuteSQL(sSQL)
                sSQL = "DELETE FROM TGANTIRETUR2A;" & vbCrLf
                sSQL = sSQL & "DELETE FROM TGANTIRETUR2B;" & vbCrLf
                ExecuteSQL(sSQL)
            End If
            If CheckEdit25.Checked = True Then
                sSQL = "DELETE FROM TREFUNDBELIC;" & vbCrLf
                sSQL = sSQL & "DELETE FROM TREFUNDBELIB;" & vbCrLf
                sSQL = sSQL & "DELETE FROM TREFUNDBELIA;" & vbCrLf
                ExecuteSQL(sSQL)
            End If
            If CheckEdit26.Checked = True Then
                sSQL = "DELETE FROM TREFUNDJUALC;" & vbCrLf
                sSQL = sSQL & "DELETE FROM TREFUNDJUALB;" & vbCrLf
                sSQL = sSQL & "DELETE FROM TREFUNDJUALA;" & vbCrLf
                ExecuteSQL(sSQL)
            End If
            If CheckEdit27.Checked = True Then
                sSQL = "DELETE FROM THUTANGDAGANGAWAL;" & vbCrLf
                ExecuteSQL(sSQL)
            End If
            If CheckEdit28.Checked = True Then
                sSQL = "DELETE FROM TPIUTANGDAGANGAWAL;" & vbCrLf
                ExecuteSQL(sSQL)
            End If
            If CheckEdit29.Checked = True Then
                sSQL = "DELETE FROM TPEMBAYARANA;" & vbCrLf
                sSQL = sSQL & "DELETE FROM TPEMBAYARANB;" & vbCrLf
                ExecuteSQL(sSQL)
            End If
            If CheckEdit30.Checked = True Then
                sSQL = "DELETE FROM TPENERIMAANA;" & vbCrLf
                sSQL = sSQL & "DELETE FROM TPENERIMAANB;" & vbCrLf
                ExecuteSQL(sSQL)
            End If
            If CheckEdit31.Checked = True Then
                sSQL = "DELETE FROM TNOTADEBETA;" & vbCrLf
                sSQL = sSQL & "DELETE FROM TNOTADEBETB;" & vbCrLf
                ExecuteSQL(sSQL)
            End If
            If CheckEdit32.Checked = True Then
                sSQL = "DELETE FROM TNOTAKREDITA;" & vbCrLf
                sSQL = sSQL & "DELETE FROM TNOTAKREDITB;" & vbCrLf
                ExecuteSQL(sSQL)
            End If
            ' CheckEdit34 is the trading parent, and ticking it also clears these status and lock
            ' tables as five separate calls, plus the credit tables further down.
            If CheckEdit34.Checked = True Then
                ExecuteSQL("DELETE FROM STATUS_SN")
                ExecuteSQL("DELETE FROM INPOS")
                ExecuteSQL("DELETE FROM THISTORIS_SN")
                ExecuteSQL("DELETE FROM MGUDANGDETIL")
                ExecuteSQL("DELETE FROM MLOCKTRANSAKSI")
            End If
            If CheckEdit35.Checked = True Then
                sSQL = "DELETE FROM TPOSA;" & vbCrLf
                sSQL = sSQL & "DELETE FROM TPOSB;" & vbCrLf
                ExecuteSQL(sSQL)
            End If


            '---------------------TRANSAKSI SERVICE---------------------
            If CheckEdit45.Checked = True Then
                ' CheckEdit45 clears the "2" variants of the return tables together with the
                ' note-cut and money-exchange tables, in four-plus-four separate ExecuteSQL calls.
                sSQL = "DELETE FROM TRETURBELI2A;" & vbCrLf
                sSQL = sSQL & "DELETE FROM TRETURBELI2B;" & vbCrLf
                sSQL = sSQL & "DELETE FROM TRETURBELI2C;" & vbCrLf
                ExecuteSQL(sSQL)

                sSQL = "DELETE FROM TRETURJUAL2A;" & vbCrLf
                sSQL = sSQL & "DELETE FROM TRETURJUAL2B;" & vbCrLf
                sSQL = sSQL & "DELETE FROM TRETURJUAL2C;" & vbCrLf
                ExecuteSQL(sSQL)

                sSQL = "DELETE FROM TTERIMARETUR2A;" & vbCrLf
                sSQL = sSQL & "DELETE FROM TTERIMARETUR2B;" & vbCrLf
                sSQL = sSQL & "DELETE FROM TTERIMARETUR2C;" & vbCrLf
                ExecuteSQL(sSQL)

                sSQL = "DELETE FROM TGANTIRETUR2A;" & vbCrLf
                sSQL = sSQL & "DELETE FROM TGANTIRETUR2B;" & vbCrLf
                sSQL = sSQL & "DELETE FROM TGANTIRETUR2C;" & vbCrLf
                ExecuteSQL(sSQL)

                sSQL = "DELETE FROM TPOTONGNOTA1A;" & vbCrLf
                sSQL = sSQL & "DELETE FROM TPOTONGNOTA1B;" & vbCrLf
                ExecuteSQL(sSQL)

                sSQL = "DELETE FROM TPOTONGNOTA2A;" & vbCrLf
                sSQL = sSQL & "DELETE FROM TPOTONGNOTA2B;" & vbCrLf
                ExecuteSQL(sSQL)

                sSQL = "DELETE FROM TTERIMAUANGA;" & vbCrLf
                sSQL = sSQL & "DELETE FROM TTERIMAUANGB;" & vbCrLf
                ExecuteSQL(sSQL)

                sSQL = "DELETE FROM TGANTIUANGA;" & vbCrLf
                sSQL = sSQL & "DELETE FROM TGANTIUANGB;" & vbCrLf
                ExecuteSQL(sSQL)
            End If
            If CheckEdit43.Checked = True Then
                ' CheckEdit43 drives two separate steps: these two tables now and STATUS_SERVICE
                ' later in the pass, after the other service groups.
                sSQL = "DELETE FROM TSERVICEA;" & vbCrLf
                sSQL = sSQL & "DELETE FROM TSERVICEB;" & vbCrLf
                ExecuteSQL(sSQL)

            End If
            If CheckEdit36.Checked = True Then
                sSQL = "DELETE FROM TKERJASERVICEA;" & vbCrLf
                sSQL = sSQL & "DELETE FROM TKERJASERVICEB;" & vbCrLf
                ExecuteSQL(sSQL)

            End If
            If CheckEdit37.Checked = True Then
                sSQL = "DELETE FROM TKIRIMSERVICEA;" & vbCrLf
                sSQL = sSQL & "DELETE FROM TKIRIMSERVICEB;" & vbCrLf
                ExecuteSQL(sSQL)

            End If
            If CheckEdit38.Checked = True Then
                sSQL = "DELETE FROM TPOTONGNOTASERVICE;" & vbCrLf
                ExecuteSQL(sSQL)

            End If
            If CheckEdit53.Checked = True Then
                sSQL = "DELETE FROM TPOTONGNOTASERVICE2;" & vbCrLf
                ExecuteSQL(sSQL)

            End If
            If CheckEdit39.Checked = True Then
                sSQL = "DELETE FROM TSWAPSTOCKSERVICE;" & vbCrLf
                ExecuteSQL(sSQL)

            End If
            If CheckEdit40.Checked = True Then
                sSQL = "DELETE FROM TKEMBALISERVICEA;" & vbCrLf
                sSQL = sSQL & "DELETE FROM TKEMBALISERVICEB;" & vbCrLf
                ExecuteSQL(sSQL)

            End If
            If CheckEdit42.Checked = True Then
                sSQL = "DELETE FROM TPENGEMBALIANSERVICEA;" & vbCrLf
                sSQL = sSQL & "DELETE FROM TPENGEMBALIANSERVICEB;" & vbCrLf
                ExecuteSQL(sSQL)

            End If
            If CheckEdit41.Checked = True Then
                sSQL = "DELETE FROM TREJECTSERVICE;" & vbCrLf
                ExecuteSQL(sSQL)

            End If
            ' Second use of CheckEdit43, so STATUS_SERVICE is emptied only after the service
            ' tables listed above.
            If CheckEdit43.Checked = True Then
                ExecuteSQL("DELETE FROM STATUS_SERVICE")
            End If

            '-------------------TRANSAKSI KREDIT-------------------
            If CheckEdit34.Checked = True Then
                ' Credit limits are zeroed by UPDATE rather than deleting customers or suppliers,
                ' so those rows survive unless CheckEdit10 or CheckEdit7 also removed them
                ' earlier.
                ExecuteSQL("UPDATE MPELANGGAN SET BATAS_KREDIT=0")
                ExecuteSQL("UPDATE MSUPPLIER SET BATAS_KREDIT=0")
                ExecuteSQL("DELETE FROM TKAS")
                ExecuteSQL("DELETE FROM TKASDETIL")
            End If

            '-------------------TRANSAKSI LOGISTIK-------------------
            If CheckEdit46.Checked = True Then
                sSQL = "DELETE FROM TLOGISTIKA;" & vbCrLf
                sSQL = sSQL & "DELETE FROM TLOGISTIKB;" & vbCrLf
                ExecuteSQL(sSQL)
            End If

            If CheckEdit47.Checked = True Then
                sSQL = "DELETE FROM TBUNDLEA;" & vbCrLf
                sSQL = sSQL & "DELETE FROM TBUNDLEB;" & vbCrLf
                ExecuteSQL(sSQL)
            End If

        Catch ex As Exception
            ' Any exception from ExecuteSQL ends the pass here; only its message is shown, and
            ' control returns to the click handler.
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Ticking the master-data parent also ticks CheckEdit34, whose own handler then ticks every
    ''' trading box and CheckEdit44, which in turn ticks the service boxes. A single tick here
    ''' therefore selects every box the three handlers set.
    ''' </summary>
    Private Sub CheckEdit33_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckEdit33.CheckedChanged
        CheckEdit1.Checked = CheckEdit33.Checked
        CheckEdit2.Checked = CheckEdit33.Checked
        CheckEdit3.Checked = CheckEdit33.Checked
        CheckEdit4.Checked = CheckEdit33.Checked
        CheckEdit5.Checked = CheckEdit33.Checked
        CheckEdit6.Checked = CheckEdit33.Checked
        CheckEdit7.Checked = CheckEdit33.Checked
        CheckEdit8.Checked = CheckEdit33.Checked
        CheckEdit9.Checked = CheckEdit33.Checked
        CheckEdit10.Checked = CheckEdit33.Checked
        CheckEdit11.Checked = CheckEdit33.Checked

        ' Copying the parent's value into CheckEdit34 triggers that box's CheckedChanged only when
        ' the value differs, and that is what carries the cascade down.
        CheckEdit34.Checked = CheckEdit33.Checked
        ' While the master-data parent is ticked, CheckEdit34 is locked so it cannot be unticked
        ' by hand. Unticking CheckEdit33 unlocks it and also unticks it.
        CheckEdit34.Enabled = Not CheckEdit33.Checked
    End Sub

    ''' <summary>
    ''' Sets every trading box from this parent. CheckEdit17 is set here but HapusData never reads
    ''' it, so its state has no effect on the deletes.
    ''' </summary>
    Private Sub CheckEdit34_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckEdit34.CheckedChanged
        CheckEdit12.Checked = CheckEdit34.Checked
        CheckEdit13.Checked = CheckEdit34.Checked
        CheckEdit14.Checked = CheckEdit34.Checked
        CheckEdit15.Checked = CheckEdit34.Checked
        CheckEdit16.Checked = CheckEdit34.Checked
        CheckEdit17.Checked = CheckEdit34.Checked
        CheckEdit18.Checked = CheckEdit34.Checked
        CheckEdit19.Checked = CheckEdit34.Checked
        CheckEdit20.Checked = CheckEdit34.Checked
        CheckEdit21.Checked = CheckEdit34.Checked
        CheckEdit22.Checked = CheckEdit34.Checked
        CheckEdit23.Checked = CheckEdit34.Checked
        CheckEdit24.Checked = CheckEdit34.Checked
        CheckEdit25.Checked = CheckEdit34.Checked
        CheckEdit26.Checked = CheckEdit34.Checked
        CheckEdit27.Checked = CheckEdit34.Checked
        CheckEdit28.Checked = CheckEdit34.Checked
        CheckEdit29.Checked = CheckEdit34.Checked
        CheckEdit30.Checked = CheckEdit34.Checked
        CheckEdit31.Checked = CheckEdit34.Checked
        CheckEdit32.Checked = CheckEdit34.Checked

        CheckEdit35.Checked = CheckEdit34.Checked

        ' Setting CheckEdit44 carries the change into the service boxes through its own handler.
        CheckEdit44.Checked = CheckEdit34.Checked
        CheckEdit45.Checked = CheckEdit34.Checked
        CheckEdit46.Checked = CheckEdit34.Checked
        CheckEdit47.Checked = CheckEdit34.Checked

        ' Same lock pattern as CheckEdit34: the service parent stays forced on while the trading
        ' parent is ticked.
        CheckEdit44.Enabled = Not CheckEdit34.Checked
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Service parent: copies its value to each service box, including CheckEdit53, which clears
    ''' TPOTONGNOTASERVICE2. CheckEdit45 is not in this list; only CheckEdit34 sets it.
    ''' </summary>
    Private Sub CheckEdit44_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckEdit44.CheckedChanged
        CheckEdit43.Checked = CheckEdit44.Checked
        CheckEdit36.Checked = CheckEdit44.Checked
        CheckEdit37.Checked = CheckEdit44.Checked
        CheckEdit38.Checked = CheckEdit44.Checked
        CheckEdit53.Checked = CheckEdit44.Checked

        CheckEdit39.Checked = CheckEdit44.Checked
        CheckEdit40.Checked = CheckEdit44.Checked
        CheckEdit42.Checked = CheckEdit44.Checked
        CheckEdit41.Checked = CheckEdit44.Checked
    End Sub


End Class
