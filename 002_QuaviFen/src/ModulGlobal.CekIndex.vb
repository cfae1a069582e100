' Brings the database's indexes to a fixed layout by probing each table through bIndexIsValid and
' sending DDL through CELLULAR.ExecuteSQL only where a probe calls for a change. Three patterns
' repeat: drop an index when it is found, create an index when it is absent, or, when an index
' exists but still covers a column it should no longer hold, drop it and create it again under the
' same name on the new columns. Each statement depends only on the probe just before it. So once
' the schema matches, a further run issues no DDL, provided bIndexIsValid reports what exists.
' CekIndex is Private, so only code within ModulGlobal can call it.
Imports DevExpress.XtraEditors
Imports System.Security.Cryptography
Imports BELREVEX

Partial Module ModulGlobal

#Region "CekIndex"
    ''' <summary>
    ''' Every block passes a table name and a filter string to bIndexIsValid. A filter on KEY_NAME
    ''' alone asks whether the index exists. A filter on KEY_NAME plus COLUMN_NAME asks whether that
    ''' column is one of the index's columns. A True result is acted on as "a match was found."
    ''' </summary>
    Private Sub CekIndex()
        ' Removes Index_1 from INPOS when present. Nothing here recreates an index under that
        ' name, and this check is independent of the TABEL_INDEX block that follows.
        If bIndexIsValid("INPOS", "KEY_NAME='Index_1'") Then
            CELLULAR.ExecuteSQL("DROP INDEX Index_1 ON INPOS")
        End If
        ' Create-if-missing only looks at the name. An existing TABEL_INDEX is left alone whatever
        ' its columns, so editing the column list here does not change databases that already have
        ' the index.
        If Not bIndexIsValid("INPOS", "KEY_NAME='TABEL_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX TABEL_INDEX ON INPOS (BATAS)")
        End If

        ' The same name AKHIR_SN_INDEX is used on LPERSEDIAANAKHIR and LPERSEDIAANAKHIRTEMP. Both
        ' the probe and the CREATE name the table, so each table is checked and indexed on its
        ' own.
        If Not bIndexIsValid("LPERSEDIAANAKHIR", "KEY_NAME='AKHIR_SN_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX AKHIR_SN_INDEX ON LPERSEDIAANAKHIR (SN)")
        End If

        If Not bIndexIsValid("LPERSEDIAANAKHIRTEMP", "KEY_NAME='AKHIR_SN_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX AKHIR_SN_INDEX ON LPERSEDIAANAKHIRTEMP (SN)")
        End If

        ' MBARANG, MGUDANGDETIL and MKLPHARGA get composite (KLP,KODE) indexes. The other master
        ' tables below are indexed on KODE alone, except MLOCKTRANSAKSI, which uses BUKTI.
        If Not bIndexIsValid("MBARANG", "KEY_NAME='MBARANG_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX MBARANG_INDEX ON MBARANG (KLP,KODE)")
        End If

        If Not bIndexIsValid("MCABANG", "KEY_NAME='MCABANG_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX MCABANG_INDEX ON MCABANG (KODE)")
        End If

        ' Create-or-rebuild pattern: an absent MGUDANG_INDEX is created on KODE, while a present
        ' one goes to the inner probe, which checks whether CABANG is still among its columns.
        If Not bIndexIsValid("MGUDANG", "KEY_NAME='MGUDANG_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX MGUDANG_INDEX ON MGUDANG (KODE)")
        Else
            ' Example: an existing MGUDANG_INDEX over (CABANG,KODE) matches this filter, so it is
            ' dropped and rebuilt on KODE alone; on the next run no CABANG row matches and nothing
            ' happens. Only CABANG is tested, so an index that is wrong in some other column is
            ' kept.
            If bIndexIsValid("MGUDANG", "KEY_NAME='MGUDANG_INDEX' AND COLUMN_NAME='CABANG'") Then
                ' The drop has to come first because the new index reuses the same name on the
                ' same table, and the CREATE would clash with the old one still in place.
                CELLULAR.ExecuteSQL("DROP INDEX MGUDANG_INDEX ON MGUDANG")
                CELLULAR.ExecuteSQL("CREATE INDEX MGUDANG_INDEX ON MGUDANG (KODE)")
            End If
        End If

        If Not bIndexIsValid("MGUDANGDETIL", "KEY_NAME='MGUDANGDETIL_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX MGUDANGDETIL_INDEX ON MGUDANGDETIL (KLP,KODE)")
        End If

        If Not bIndexIsValid("MKARYAWAN", "KEY_NAME='MKARYAWAN_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX MKARYAWAN_INDEX ON MKARYAWAN (KODE)")
        End If

        If Not bIndexIsValid("MKLPBARANG", "KEY_NAME='MKLPBARANG_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX MKLPBARANG_INDEX ON MKLPBARANG (KODE)")
        End If

        If Not bIndexIsValid("MKLPHARGA", "KEY_NAME='MKLPHARGA_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX MKLPHARGA_INDEX ON MKLPHARGA (KLP,KODE)")
        End If

        If Not bIndexIsValid("MKLPPELANGGAN", "KEY_NAME='MKLPPELANGGAN_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX MKLPPELANGGAN_INDEX ON MKLPPELANGGAN (KODE)")
        End If

        If Not bIndexIsValid("MKLPSUPPLIER", "KEY_NAME='MKLPSUPPLIER_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX MKLPSUPPLIER_INDEX ON MKLPSUPPLIER (KODE)")
        End If

        ' MLOCKTRANSAKSI uses the same create-or-rebuild rule, with BUKTI as the target column.
        If Not bIndexIsValid("MLOCKTRANSAKSI", "KEY_NAME='MLOCKTRANSAKSI_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX MLOCKTRANSAKSI_INDEX ON MLOCKTRANSAKSI (BUKTI)")
        Else
            ' Here the rebuild is triggered by JTRANS still being a column of the index;
            ' afterwards the index covers BUKTI only, so this probe no longer matches.
            If bIndexIsValid("MLOCKTRANSAKSI", "KEY_NAME='MLOCKTRANSAKSI_INDEX' AND COLUMN_NAME='JTRANS'") Then
                CELLULAR.ExecuteSQL("DROP INDEX MLOCKTRANSAKSI_INDEX ON MLOCKTRANSAKSI")
                CELLULAR.ExecuteSQL("CREATE INDEX MLOCKTRANSAKSI_INDEX ON MLOCKTRANSAKSI (BUKTI)")
            End If
        End If

        If Not bIndexIsValid("MPELANGGAN", "KEY_NAME='MPELANGGAN_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX MPELANGGAN_INDEX ON MPELANGGAN (KODE)")
        End If

        If Not bIndexIsValid("MSALESMAN", "KEY_NAME='MSALESMAN_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX MSALESMAN_INDEX ON MSALESMAN (KODE)")
        End If

        If Not bIndexIsValid("MSATUAN", "KEY_NAME='MSATUAN_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX MSATUAN_INDEX ON MSATUAN (KODE)")
        End If

        If Not bIndexIsValid("MSUPPLIER", "KEY_NAME='MSUPPLIER_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX MSUPPLIER_INDEX ON MSUPPLIER (KODE)")
        End If

        If Not bIndexIsValid("MTIPEBAYAR", "KEY_NAME='MTIPEBAYAR_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX MTIPEBAYAR_INDEX ON MTIPEBAYAR (KODE)")
        End If

        ' STATUS_SN is indexed on SN under a table-specific name, unlike STATUS_SERVICE just
        ' below.
        If Not bIndexIsValid("STATUS_SN", "KEY_NAME='STATUS_SN_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX STATUS_SN_INDEX ON STATUS_SN (SN)")
        End If

        ' TABEL_INDEX is the same name used on INPOS. The probe and CREATE are scoped to
        ' STATUS_SERVICE, so the two tables do not interfere.
        If Not bIndexIsValid("STATUS_SERVICE", "KEY_NAME='TABEL_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX TABEL_INDEX ON STATUS_SERVICE (SN)")
        End If

        ' Transaction families are indexed by suffix. In this TADJUSTMENTSTOCK group, A is on
        ' NO_FAKTUR, B on RECNUM and C on SN. The same split recurs for TBELI, TGANTIRETUR, TJUAL,
        ' TPERSEDIAANAWAL, TREFUNDBELI, TREFUNDJUAL, TRETURBELI, TRETURJUAL, TTERIMARETUR and
        ' TTRANSFERGUDANG. The TREFUND and TTRANSFERGUDANG A tables use NO_NOTA instead of
        ' NO_FAKTUR.
        If Not bIndexIsValid("TADJUSTMENTSTOCKA", "KEY_NAME='TADJUSTMENTSTOCKA_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX TADJUSTMENTSTOCKA_INDEX ON TADJUSTMENTSTOCKA (NO_FAKTUR)")
        End If

        ' B tables are only created when missing; none of them has a rebuild branch, so an
        ' existing B index on other columns stays as it is.
        If Not bIndexIsValid("TADJUSTMENTSTOCKB", "KEY_NAME='TADJUSTMENTSTOCKB_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX TADJUSTMENTSTOCKB_INDEX ON TADJUSTMENTSTOCKB (RECNUM)")
        End If

        ' Each C-table block in this routine has the same shape: create on SN if missing,
        ' otherwise rebuild on SN when RECNUM_BARANG is still one of the index columns.
        If Not bIndexIsValid("TADJUSTMENTSTOCKC", "KEY_NAME='TADJUSTMENTSTOCKC_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX TADJUSTMENTSTOCKC_INDEX ON TADJUSTMENTSTOCKC (SN)")
        Else
            ' Example: TADJUSTMENTSTOCKC_INDEX over (RECNUM_BARANG,SN) matches, gets dropped and
            ' is recreated on (SN); a C index already on SN alone does not match and is untouched.
            If bIndexIsValid("TADJUSTMENTSTOCKC", "KEY_NAME='TADJUSTMENTSTOCKC_INDEX' AND COLUMN_NAME='RECNUM_BARANG'") Then
                CELLULAR.ExecuteSQL("DROP INDEX TADJUSTMENTSTOCKC_INDEX ON TADJUSTMENTSTOCKC")
                CELLULAR.ExecuteSQL("CREATE INDEX TADJUSTMENTSTOCKC_INDEX ON TADJUSTMENTSTOCKC (SN)")
            End If
        End If

        If Not bIndexIsValid("TBELIA", "KEY_NAME='TBELIA_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX TBELIA_INDEX ON TBELIA (NO_FAKTUR)")
        End If

        If Not bIndexIsValid("TBELIB", "KEY_NAME='TBELIB_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX TBELIB_INDEX ON TBELIB (RECNUM)")
        End If

        If Not bIndexIsValid("TBELIC", "KEY_NAME='TBELIC_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX TBELIC_INDEX ON TBELIC (SN)")
        Else
            If bIndexIsValid("TBELIC", "KEY_NAME='TBELIC_INDEX' AND COLUMN_NAME='RECNUM_BARANG'") Then
                CELLULAR.ExecuteSQL("DROP INDEX TBELIC_INDEX ON TBELIC")
                CELLULAR.ExecuteSQL("CREATE INDEX TBELIC_INDEX ON TBELIC (SN)")
            End If
        End If

        If Not bIndexIsValid("TGANTIRETURA", "KEY_NAME='TGANTIRETURA_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX TGANTIRETURA_INDEX ON TGANTIRETURA (NO_FAKTUR)")
        End If

        If Not bIndexIsValid("TGANTIRETURB", "KEY_NAME='TGANTIRETURB_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX TGANTIRETURB_INDEX ON TGANTIRETURB (RECNUM)")
        End If

        If Not bIndexIsValid("TGANTIRETURC", "KEY_NAME='TGANTIRETURC_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX TGANTIRETURC_INDEX ON TGANTIRETURC (SN)")
        Else
            If bIndexIsValid("TGANTIRETURC", "KEY_NAME='TGANTIRETURC_INDEX' AND COLUMN_NAME='RECNUM_BARANG'") Then
                CELLULAR.ExecuteSQL("DROP INDEX TGANTIRETURC_INDEX ON TGANTIRETURC")
                CELLULAR.ExecuteSQL("CREATE INDEX TGANTIRETURC_INDEX ON TGANTIRETURC (SN)")
            End If
        End If

        ' THUTANGDAGANGAWAL is rebuilt on NO_FAKTUR when its index still contains CABANG;
        ' TPIUTANGDAGANGAWAL further down follows the identical rule.
        If Not bIndexIsValid("THUTANGDAGANGAWAL", "KEY_NAME='THUTANGDAGANGAWAL_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX THUTANGDAGANGAWAL_INDEX ON THUTANGDAGANGAWAL (NO_FAKTUR)")
        Else
            If bIndexIsValid("THUTANGDAGANGAWAL", "KEY_NAME='THUTANGDAGANGAWAL_INDEX' AND COLUMN_NAME='CABANG'") Then
                CELLULAR.ExecuteSQL("DROP INDEX THUTANGDAGANGAWAL_INDEX ON THUTANGDAGANGAWAL")
                CELLULAR.ExecuteSQL("CREATE INDEX THUTANGDAGANGAWAL_INDEX ON THUTANGDAGANGAWAL (NO_FAKTUR)")
            End If
        End If

        If Not bIndexIsValid("TJUALA", "KEY_NAME='TJUALA_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX TJUALA_INDEX ON TJUALA (NO_FAKTUR)")
        End If

        If Not bIndexIsValid("TJUALB", "KEY_NAME='TJUALB_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX TJUALB_INDEX ON TJUALB (RECNUM)")
        End If

        If Not bIndexIsValid("TJUALC", "KEY_NAME='TJUALC_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX TJUALC_INDEX ON TJUALC (SN)")
        Else
            If bIndexIsValid("TJUALC", "KEY_NAME='TJUALC_INDEX' AND COLUMN_NAME='RECNUM_BARANG'") Then
                CELLULAR.ExecuteSQL("DROP INDEX TJUALC_INDEX ON TJUALC")
                CELLULAR.ExecuteSQL("CREATE INDEX TJUALC_INDEX ON TJUALC (SN)")
            End If
        End If

        ' TJUALD is the only D table handled here and is indexed on NO_FAKTUR, the same column as
        ' TJUALA.
        If Not bIndexIsValid("TJUALD", "KEY_NAME='TJUALD_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX TJUALD_INDEX ON TJUALD (NO_FAKTUR)")
        End If

        ' TKAS gets a two-column index with JFORM first, so it serves lookups that filter on
        ' JFORM, or on JFORM together with NO_FAKTUR.
        If Not bIndexIsValid("TKAS", "KEY_NAME='TKAS_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX TKAS_INDEX ON TKAS (JFORM,NO_FAKTUR)")
        Else
            ' The rebuild trigger for TKAS is CABANG, while for TKASDETIL below it is RECNUM. Both
            ' tables end up with the same (JFORM,NO_FAKTUR) column list.
            If bIndexIsValid("TKAS", "KEY_NAME='TKAS_INDEX' AND COLUMN_NAME='CABANG'") Then
                CELLULAR.ExecuteSQL("DROP INDEX TKAS_INDEX ON TKAS")
                CELLULAR.ExecuteSQL("CREATE INDEX TKAS_INDEX ON TKAS (JFORM,NO_FAKTUR)")
            End If
        End If

        If Not bIndexIsValid("TKASDETIL", "KEY_NAME='TKASDETIL_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX TKASDETIL_INDEX ON TKASDETIL (JFORM,NO_FAKTUR)")
        Else
            ' A TKASDETIL_INDEX that still includes RECNUM is replaced. An index already on
            ' (JFORM,NO_FAKTUR) has no RECNUM row, so later runs skip this branch.
            If bIndexIsValid("TKASDETIL", "KEY_NAME='TKASDETIL_INDEX' AND COLUMN_NAME='RECNUM'") Then
                CELLULAR.ExecuteSQL("DROP INDEX TKASDETIL_INDEX ON TKASDETIL")
                CELLULAR.ExecuteSQL("CREATE INDEX TKASDETIL_INDEX ON TKASDETIL (JFORM,NO_FAKTUR)")
            End If
        End If

        ' The note and payment families (TNOTADEBET, TNOTAKREDIT, TPEMBAYARAN, TPENERIMAAN) differ
        ' from the transaction groups: A is indexed on VOUCHER, B on NO_FAKTUR, and no C table is
        ' handled.
        If Not bIndexIsValid("TNOTADEBETA", "KEY_NAME='TNOTADEBETA_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX TNOTADEBETA_INDEX ON TNOTADEBETA (VOUCHER)")
        End If

        If Not bIndexIsValid("TNOTADEBETB", "KEY_NAME='TNOTADEBETB_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX TNOTADEBETB_INDEX ON TNOTADEBETB (NO_FAKTUR)")
        End If

        ' This drop runs after the B-table create, so TNOTADEBETB keeps TNOTADEBETB_INDEX on
        ' NO_FAKTUR once TABLE_INDEX is removed. The same create-then-drop order repeats for
        ' TNOTAKREDITB, TPEMBAYARANB and TPENERIMAANB.
        If bIndexIsValid("TNOTADEBETB", "KEY_NAME='TABLE_INDEX'") Then
            CELLULAR.ExecuteSQL("DROP INDEX TABLE_INDEX ON TNOTADEBETB")
        End If

        If Not bIndexIsValid("TNOTAKREDITA", "KEY_NAME='TNOTAKREDITA_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX TNOTAKREDITA_INDEX ON TNOTAKREDITA (VOUCHER)")
        End If

        If Not bIndexIsValid("TNOTAKREDITB", "KEY_NAME='TNOTAKREDITB_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX TNOTAKREDITB_INDEX ON TNOTAKREDITB (NO_FAKTUR)")
        End If

        ' Only the index named TABLE_INDEX on TNOTAKREDITB is dropped; the TNOTAKREDITB_INDEX
        ' created just above is unaffected.
        If bIndexIsValid("TNOTAKREDITB", "KEY_NAME='TABLE_INDEX'") Then
            CELLULAR.ExecuteSQL("DROP INDEX TABLE_INDEX ON TNOTAKREDITB")
        End If

        If Not bIndexIsValid("TPEMBAYARANA", "KEY_NAME='TPEMBAYARANA_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX TPEMBAYARANA_INDEX ON TPEMBAYARANA (VOUCHER)")
        End If

        If Not bIndexIsValid("TPEMBAYARANB", "KEY_NAME='TPEMBAYARANB_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX TPEMBAYARANB_INDEX ON TPEMBAYARANB (NO_FAKTUR)")
        End If

        If bIndexIsValid("TPEMBAYARANB", "KEY_NAME='TABLE_INDEX'") Then
            CELLULAR.ExecuteSQL("DROP INDEX TABLE_INDEX ON TPEMBAYARANB")
        End If

        If Not bIndexIsValid("TPENERIMAANA", "KEY_NAME='TPENERIMAANA_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX TPENERIMAANA_INDEX ON TPENERIMAANA (VOUCHER)")
        End If

        If Not bIndexIsValid("TPENERIMAANB", "KEY_NAME='TPENERIMAANB_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX TPENERIMAANB_INDEX ON TPENERIMAANB (NO_FAKTUR)")
        End If

        If bIndexIsValid("TPENERIMAANB", "KEY_NAME='TABLE_INDEX'") Then
            CELLULAR.ExecuteSQL("DROP INDEX TABLE_INDEX ON TPENERIMAANB")
        End If

        ' TPERSEDIAANAWAL is indexed like the other transaction families, with NO_FAKTUR on A,
        ' RECNUM on B and SN on C, including the RECNUM_BARANG rebuild for C.
        If Not bIndexIsValid("TPERSEDIAANAWALA", "KEY_NAME='TPERSEDIAANAWALA_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX TPERSEDIAANAWALA_INDEX ON TPERSEDIAANAWALA (NO_FAKTUR)")
        End If

        If Not bIndexIsValid("TPERSEDIAANAWALB", "KEY_NAME='TPERSEDIAANAWALB_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX TPERSEDIAANAWALB_INDEX ON TPERSEDIAANAWALB (RECNUM)")
        End If

        If Not bIndexIsValid("TPERSEDIAANAWALC", "KEY_NAME='TPERSEDIAANAWALC_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX TPERSEDIAANAWALC_INDEX ON TPERSEDIAANAWALC (SN)")
        Else
            If bIndexIsValid("TPERSEDIAANAWALC", "KEY_NAME='TPERSEDIAANAWALC_INDEX' AND COLUMN_NAME='RECNUM_BARANG'") Then
                CELLULAR.ExecuteSQL("DROP INDEX TPERSEDIAANAWALC_INDEX ON TPERSEDIAANAWALC")
                CELLULAR.ExecuteSQL("CREATE INDEX TPERSEDIAANAWALC_INDEX ON TPERSEDIAANAWALC (SN)")
            End If
        End If

        If Not bIndexIsValid("TPIUTANGDAGANGAWAL", "KEY_NAME='TPIUTANGDAGANGAWAL_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX TPIUTANGDAGANGAWAL_INDEX ON TPIUTANGDAGANGAWAL (NO_FAKTUR)")
        Else
            If bIndexIsValid("TPIUTANGDAGANGAWAL", "KEY_NAME='TPIUTANGDAGANGAWAL_INDEX' AND COLUMN_NAME='CABANG'") Then
                CELLULAR.ExecuteSQL("DROP INDEX TPIUTANGDAGANGAWAL_INDEX ON TPIUTANGDAGANGAWAL")
                CELLULAR.ExecuteSQL("CREATE INDEX TPIUTANGDAGANGAWAL_INDEX ON TPIUTANGDAGANGAWAL (NO_FAKTUR)")
            End If
        End If

        ' TPOSA and TPOSB do not follow the A/B column split. They are indexed on INV and ID
        ' respectively and have no rebuild branch.
        If Not bIndexIsValid("TPOSA", "KEY_NAME='TPOSA_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX TPOSA_INDEX ON TPOSA (INV)")
        End If

        If Not bIndexIsValid("TPOSB", "KEY_NAME='TPOSB_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX TPOSB_INDEX ON TPOSB (ID)")
        End If

        ' The refund families use NO_NOTA on their A tables, and the rest of their handling
        ' matches the other transaction groups.
        If Not bIndexIsValid("TREFUNDBELIA", "KEY_NAME='TREFUNDBELIA_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX TREFUNDBELIA_INDEX ON TREFUNDBELIA (NO_NOTA)")
        End If

        If Not bIndexIsValid("TREFUNDBELIB", "KEY_NAME='TREFUNDBELIB_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX TREFUNDBELIB_INDEX ON TREFUNDBELIB (RECNUM)")
        End If

        If Not bIndexIsValid("TREFUNDBELIC", "KEY_NAME='TREFUNDBELIC_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX TREFUNDBELIC_INDEX ON TREFUNDBELIC (SN)")
        Else
            If bIndexIsValid("TREFUNDBELIC", "KEY_NAME='TREFUNDBELIC_INDEX' AND COLUMN_NAME='RECNUM_BARANG'") Then
                CELLULAR.ExecuteSQL("DROP INDEX TREFUNDBELIC_INDEX ON TREFUNDBELIC")
                CELLULAR.ExecuteSQL("CREATE INDEX TREFUNDBELIC_INDEX ON TREFUNDBELIC (SN)")
            End If
        End If

        If Not bIndexIsValid("TREFUNDJUALA", "KEY_NAME='TREFUNDJUALA_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX TREFUNDJUALA_INDEX ON TREFUNDJUALA (NO_NOTA)")
        End If

        If Not bIndexIsValid("TREFUNDJUALB", "KEY_NAME='TREFUNDJUALB_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX TREFUNDJUALB_INDEX ON TREFUNDJUALB (RECNUM)")
        End If

        If Not bIndexIsValid("TREFUNDJUALC", "KEY_NAME='TREFUNDJUALC_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX TREFUNDJUALC_INDEX ON TREFUNDJUALC (SN)")
        Else
            If bIndexIsValid("TREFUNDJUALC", "KEY_NAME='TREFUNDJUALC_INDEX' AND COLUMN_NAME='RECNUM_BARANG'") Then
                CELLULAR.ExecuteSQL("DROP INDEX TREFUNDJUALC_INDEX ON TREFUNDJUALC")
                CELLULAR.ExecuteSQL("CREATE INDEX TREFUNDJUALC_INDEX ON TREFUNDJUALC (SN)")
            End If
        End If

        If Not bIndexIsValid("TRETURBELIA", "KEY_NAME='TRETURBELIA_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX TRETURBELIA_INDEX ON TRETURBELIA (NO_FAKTUR)")
        End If

        If Not bIndexIsValid("TRETURBELIB", "KEY_NAME='TRETURBELIB_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX TRETURBELIB_INDEX ON TRETURBELIB (RECNUM)")
        End If

        If Not bIndexIsValid("TRETURBELIC", "KEY_NAME='TRETURBELIC_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX TRETURBELIC_INDEX ON TRETURBELIC (SN)")
        Else
            If bIndexIsValid("TRETURBELIC", "KEY_NAME='TRETURBELIC_INDEX' AND COLUMN_NAME='RECNUM_BARANG'") Then
                CELLULAR.ExecuteSQL("DROP INDEX TRETURBELIC_INDEX ON TRETURBELIC")
                CELLULAR.ExecuteSQL("CREATE INDEX TRETURBELIC_INDEX ON TRETURBELIC (SN)")
            End If
        End If

        If Not bIndexIsValid("TRETURJUALA", "KEY_NAME='TRETURJUALA_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX TRETURJUALA_INDEX ON TRETURJUALA (NO_FAKTUR)")
        End If

        If Not bIndexIsValid("TRETURJUALB", "KEY_NAME='TRETURJUALB_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX TRETURJUALB_INDEX ON TRETURJUALB (RECNUM)")
        End If

        If Not bIndexIsValid("TRETURJUALC", "KEY_NAME='TRETURJUALC_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX TRETURJUALC_INDEX ON TRETURJUALC (SN)")
        Else
            If bIndexIsValid("TRETURJUALC", "KEY_NAME='TRETURJUALC_INDEX' AND COLUMN_NAME='RECNUM_BARANG'") Then
                CELLULAR.ExecuteSQL("DROP INDEX TRETURJUALC_INDEX ON TRETURJUALC")
                CELLULAR.ExecuteSQL("CREATE INDEX TRETURJUALC_INDEX ON TRETURJUALC (SN)")
            End If
        End If

        If Not bIndexIsValid("TTERIMARETURA", "KEY_NAME='TTERIMARETURA_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX TTERIMARETURA_INDEX ON TTERIMARETURA (NO_FAKTUR)")
        End If

        If Not bIndexIsValid("TTERIMARETURB", "KEY_NAME='TTERIMARETURB_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX TTERIMARETURB_INDEX ON TTERIMARETURB (RECNUM)")
        End If

        If Not bIndexIsValid("TTERIMARETURC", "KEY_NAME='TTERIMARETURC_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX TTERIMARETURC_INDEX ON TTERIMARETURC (SN)")
        Else
            If bIndexIsValid("TTERIMARETURC", "KEY_NAME='TTERIMARETURC_INDEX' AND COLUMN_NAME='RECNUM_BARANG'") Then
                CELLULAR.ExecuteSQL("DROP INDEX TTERIMARETURC_INDEX ON TTERIMARETURC")
                CELLULAR.ExecuteSQL("CREATE INDEX TTERIMARETURC_INDEX ON TTERIMARETURC (SN)")
            End If
        End If

        ' TTRANSFERGUDANGA also uses NO_NOTA, and TTRANSFERGUDANGC gets the same RECNUM_BARANG
        ' rebuild as every other C table.
        If Not bIndexIsValid("TTRANSFERGUDANGA", "KEY_NAME='TTRANSFERGUDANGA_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX TTRANSFERGUDANGA_INDEX ON TTRANSFERGUDANGA (NO_NOTA)")
        End If

        If Not bIndexIsValid("TTRANSFERGUDANGB", "KEY_NAME='TTRANSFERGUDANGB_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX TTRANSFERGUDANGB_INDEX ON TTRANSFERGUDANGB (RECNUM)")
        End If

        If Not bIndexIsValid("TTRANSFERGUDANGC", "KEY_NAME='TTRANSFERGUDANGC_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX TTRANSFERGUDANGC_INDEX ON TTRANSFERGUDANGC (SN)")
        Else
            If bIndexIsValid("TTRANSFERGUDANGC", "KEY_NAME='TTRANSFERGUDANGC_INDEX' AND COLUMN_NAME='RECNUM_BARANG'") Then
                CELLULAR.ExecuteSQL("DROP INDEX TTRANSFERGUDANGC_INDEX ON TTRANSFERGUDANGC")
                CELLULAR.ExecuteSQL("CREATE INDEX TTRANSFERGUDANGC_INDEX ON TTRANSFERGUDANGC (SN)")
            End If
        End If

        ' TABLE_INDEX is created here on the L tables, even though it is dropped from the four
        ' note and payment B tables above. Each probe and each DDL statement names one table, so
        ' the two do not conflict.
        If Not bIndexIsValid("LHUTANGDAGANG", "KEY_NAME='TABLE_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX TABLE_INDEX ON LHUTANGDAGANG (BUKTI)")
        End If

        If Not bIndexIsValid("LHUTANGDAGANGDETIL", "KEY_NAME='TABLE_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX TABLE_INDEX ON LHUTANGDAGANGDETIL (NO_FAKTUR)")
        End If

        If Not bIndexIsValid("LPIUTANGDAGANG", "KEY_NAME='TABLE_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX TABLE_INDEX ON LPIUTANGDAGANG (BUKTI)")
        End If

        ' This is the last check. Nothing follows it, so any later index rule has to be appended
        ' in this same probe-then-execute form to keep repeated runs free of duplicate CREATE
        ' statements.
        If Not bIndexIsValid("LPIUTANGDETIL", "KEY_NAME='TABLE_INDEX'") Then
            CELLULAR.ExecuteSQL("CREATE INDEX TABLE_INDEX ON LPIUTANGDETIL (NO_FAKTUR)")
        End If
    End Sub
#End Region

End Module
