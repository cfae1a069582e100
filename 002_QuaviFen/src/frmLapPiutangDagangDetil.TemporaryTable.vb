' Builds and runs three CREATE TABLE statements through ExecuteSQL, reusing the shared sSQL string
' for each. The tables are named from one prefix plus the suffixes A, B and C. A and C hold
' per-invoice rows with party and NETTO columns, and only A carries the salesman pair. B holds
' amount, discount, giro and note columns. All three tables are keyed by NO_FAKTUR through a
' non-unique index.
Imports DevExpress.XtraGrid.Views.Grid
Imports BELREVEX.CELLULAR

Partial Public Class frmLapPiutangDagangDetil
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' sTable is pasted inside backticks as it stands, so it must be a bare table-name prefix. For
    ''' example, "tmp01" yields tmp01A, tmp01B and tmp01C.
    ''' </summary>
    Private Sub TemporaryTable(sTable As String)
        Try
            ' With IF NOT EXISTS, an existing table of that name keeps its rows and column layout,
            ' and nothing here empties it.
            sSQL = "CREATE TABLE IF NOT EXISTS `" & sTable & "A` (" & vbCrLf
            sSQL &= "  `NO_FAKTUR` VARCHAR(20) DEFAULT NULL," & vbCrLf
            sSQL &= "  `REF` VARCHAR(100) DEFAULT NULL," & vbCrLf
            sSQL &= "  `TGL` DATETIME DEFAULT NULL," & vbCrLf
            sSQL &= "  `JTGL` DATETIME DEFAULT NULL," & vbCrLf
            sSQL &= "  `RELASI` VARCHAR(5) DEFAULT NULL," & vbCrLf
            sSQL &= "  `NRELASI` VARCHAR(100) DEFAULT NULL," & vbCrLf
            sSQL &= "  `SALESMAN` VARCHAR(5) DEFAULT NULL," & vbCrLf
            sSQL &= "  `NSALESMAN` VARCHAR(100) DEFAULT NULL," & vbCrLf
            sSQL &= "  `NETTO` DOUBLE DEFAULT 0," & vbCrLf
            ' There is no primary key, so rows may repeat a NO_FAKTUR. The index only speeds
            ' lookups and joins on that column.
            sSQL &= "INDEX `TABLE_INDEX` (`NO_FAKTUR`)" & vbCrLf
            sSQL &= ") ENGINE=InnoDB DEFAULT CHARSET=latin1;" & vbCrLf
            Call ExecuteSQL(sSQL)

            ' B shares only NO_FAKTUR, TGL and REF with A, so NO_FAKTUR is the link between the
            ' tables.
            sSQL = "CREATE TABLE IF NOT EXISTS `" & sTable & "B` (" & vbCrLf
            sSQL &= "  `NO_FAKTUR` VARCHAR(20) DEFAULT NULL," & vbCrLf
            sSQL &= "  `VOUCHER` VARCHAR(20) DEFAULT NULL," & vbCrLf
            sSQL &= "  `TGL` DATETIME DEFAULT NULL," & vbCrLf
            sSQL &= "  `REF` VARCHAR(100) DEFAULT NULL," & vbCrLf
            sSQL &= "  `TIPE_BAYAR` VARCHAR(5) DEFAULT NULL," & vbCrLf
            sSQL &= "  `NTIPE_BAYAR` VARCHAR(100) DEFAULT NULL," & vbCrLf
            sSQL &= "  `BAYAR` DOUBLE DEFAULT 0," & vbCrLf
            sSQL &= "  `BIAYA` DOUBLE DEFAULT 0," & vbCrLf
            sSQL &= "  `DISC` DOUBLE DEFAULT 0," & vbCrLf
            sSQL &= "  `DISC1` DOUBLE DEFAULT 0," & vbCrLf
            sSQL &= "  `DISC2` DOUBLE DEFAULT 0," & vbCrLf
            sSQL &= "  `DISC3` DOUBLE DEFAULT 0," & vbCrLf
            sSQL &= "  `DISC4` DOUBLE DEFAULT 0," & vbCrLf
            sSQL &= "  `DISC5` DOUBLE DEFAULT 0," & vbCrLf
            sSQL &= "  `NO_GIRO` VARCHAR(20) DEFAULT NULL," & vbCrLf
            sSQL &= "  `UANG_MUKA` VARCHAR(20) DEFAULT NULL," & vbCrLf
            sSQL &= "  `FAKTUR_POT_NOTA` VARCHAR(20) DEFAULT NULL," & vbCrLf
            sSQL &= "  `SALDO_POT_NOTA` DOUBLE DEFAULT 0," & vbCrLf
            sSQL &= "INDEX `TABLE_INDEX` (`NO_FAKTUR`)" & vbCrLf
            sSQL &= ") ENGINE=InnoDB DEFAULT CHARSET=latin1;" & vbCrLf
            Call ExecuteSQL(sSQL)

            ' C repeats A's layout without SALESMAN and NSALESMAN.
            sSQL = "CREATE TABLE IF NOT EXISTS `" & sTable & "C` (" & vbCrLf
            sSQL &= "  `NO_FAKTUR` VARCHAR(20) DEFAULT NULL," & vbCrLf
            sSQL &= "  `REF` VARCHAR(100) DEFAULT NULL," & vbCrLf
            sSQL &= "  `TGL` DATETIME DEFAULT NULL," & vbCrLf
            sSQL &= "  `JTGL` DATETIME DEFAULT NULL," & vbCrLf
            sSQL &= "  `RELASI` VARCHAR(5) DEFAULT NULL," & vbCrLf
            sSQL &= "  `NRELASI` VARCHAR(100) DEFAULT NULL," & vbCrLf
            sSQL &= "  `NETTO` DOUBLE DEFAULT 0," & vbCrLf
            sSQL &= "INDEX `TABLE_INDEX` (`NO_FAKTUR`)" & vbCrLf
            sSQL &= ") ENGINE=InnoDB DEFAULT CHARSET=latin1;" & vbCrLf
            Call ExecuteSQL(sSQL)
        Catch ex As Exception
            Throw
        End Try
    End Sub
End Class
