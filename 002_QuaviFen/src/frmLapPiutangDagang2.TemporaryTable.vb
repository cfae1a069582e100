' Creates two work tables on the MySQL server through CELLULAR.ExecuteSQL, named by adding A and B
' to a base name the caller gives. Each statement is built in the shared CELLULAR.sSQL string and
' run before the next one overwrites it. Both tables are indexed on NO_FAKTUR, so rows of A and B
' can be matched on that column.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports MySql.Data.MySqlClient
Imports BELREVEX
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraCharts

Partial Public Class frmLapPiutangDagang2
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Because of IF NOT EXISTS, calling this again with the same name leaves existing tables and
    ''' their rows as they are, even if their columns differ from the ones written here.
    ''' </summary>
    Private Sub TemporaryTable(ByVal sTable As String)
        Try

            'Do Table A
            CELLULAR.sSQL = "CREATE TABLE IF NOT EXISTS `" + Replace(sTable, "`", "``") + "A` (" + vbCrLf
            CELLULAR.sSQL += "  `NO_FAKTUR` VARCHAR(20) DEFAULT NULL," + vbCrLf
            CELLULAR.sSQL += "  `REF` VARCHAR(100) DEFAULT NULL," + vbCrLf
            CELLULAR.sSQL += "  `TGL` DATETIME DEFAULT NULL," + vbCrLf
            CELLULAR.sSQL += "  `JTGL` DATETIME DEFAULT NULL," + vbCrLf
            CELLULAR.sSQL += "  `RELASI` VARCHAR(5) DEFAULT NULL," + vbCrLf
            CELLULAR.sSQL += "  `NRELASI` VARCHAR(100) DEFAULT NULL," + vbCrLf
            CELLULAR.sSQL += "  `SALESMAN` VARCHAR(5) DEFAULT NULL," + vbCrLf
            CELLULAR.sSQL += "  `NSALESMAN` VARCHAR(100) DEFAULT NULL," + vbCrLf
            CELLULAR.sSQL += "  `NETTO` DOUBLE DEFAULT 0," + vbCrLf
            CELLULAR.sSQL += "  `ONGKOS_JUAL` DOUBLE DEFAULT 0," + vbCrLf
            CELLULAR.sSQL += "INDEX `TABLE_INDEX` (`NO_FAKTUR`)" + vbCrLf
            CELLULAR.sSQL += ") ENGINE=InnoDB DEFAULT CHARSET=latin1;" + vbCrLf

            ' If this call throws, table B is never attempted.
            CELLULAR.ExecuteSQL(CELLULAR.sSQL)

            'Do Table B
            CELLULAR.sSQL = "CREATE TABLE IF NOT EXISTS `" + Replace(sTable, "`", "``") + "B` (" + vbCrLf
            CELLULAR.sSQL += "  `NO_FAKTUR` VARCHAR(20) DEFAULT NULL," + vbCrLf
            CELLULAR.sSQL += "  `VOUCHER` VARCHAR(20) DEFAULT NULL," + vbCrLf
            CELLULAR.sSQL += "  `TGL` DATETIME DEFAULT NULL," + vbCrLf
            CELLULAR.sSQL += "  `REF` VARCHAR(100) DEFAULT NULL," + vbCrLf
            CELLULAR.sSQL += "  `TIPE_BAYAR` VARCHAR(5) DEFAULT NULL," + vbCrLf
            CELLULAR.sSQL += "  `NTIPE_BAYAR` VARCHAR(100) DEFAULT NULL," + vbCrLf
            CELLULAR.sSQL += "  `BAYAR` DOUBLE DEFAULT 0," + vbCrLf
            CELLULAR.sSQL += "  `BIAYA` DOUBLE DEFAULT 0," + vbCrLf
            CELLULAR.sSQL += "  `DISC` DOUBLE DEFAULT 0," + vbCrLf
            CELLULAR.sSQL += "  `DISC1` DOUBLE DEFAULT 0," + vbCrLf
            CELLULAR.sSQL += "  `DISC2` DOUBLE DEFAULT 0," + vbCrLf
            CELLULAR.sSQL += "  `DISC3` DOUBLE DEFAULT 0," + vbCrLf
            CELLULAR.sSQL += "  `DISC4` DOUBLE DEFAULT 0," + vbCrLf
            CELLULAR.sSQL += "  `DISC5` DOUBLE DEFAULT 0," + vbCrLf
            CELLULAR.sSQL += "  `NO_GIRO` VARCHAR(20) DEFAULT NULL," + vbCrLf
            CELLULAR.sSQL += "  `UANG_MUKA` VARCHAR(20) DEFAULT NULL," + vbCrLf
            CELLULAR.sSQL += "  `FAKTUR_POT_NOTA` VARCHAR(20) DEFAULT NULL," + vbCrLf
            CELLULAR.sSQL += "  `SALDO_POT_NOTA` DOUBLE DEFAULT 0," + vbCrLf
            CELLULAR.sSQL += "INDEX `TABLE_INDEX` (`NO_FAKTUR`)" + vbCrLf
            CELLULAR.sSQL += ") ENGINE=InnoDB DEFAULT CHARSET=latin1;" + vbCrLf

            CELLULAR.ExecuteSQL(CELLULAR.sSQL)

        Catch ex As Exception
            ' Rethrows unchanged, so the caller gets the original error and stack. Table A stays
            ' in place if only table B failed.
            Throw
        End Try
    End Sub
End Class
