' Builds and runs two CREATE TABLE statements that give the report a pair of working tables named
' from a caller-supplied base name, one with an "A" suffix and one with a "B" suffix. Both
' statements are assembled in the form's shared sSQL field, so each overwrites the previous text
' before its ExecuteSQL call.
Imports BELREVEX.CELLULAR

Partial Public Class frmLapRekapPiutangDagang
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' An empty sTable yields tables named just A and B. Because of IF NOT EXISTS, calling this
    ''' again leaves existing tables and their rows untouched.
    ''' </summary>
    Private Sub TemporaryTable(ByVal sTable As String)
        ' Errors are passed on to the caller. A failing statement itself is shown and passed over
        ' by ExecuteSQL.
        Try
            '------------------------------------------------------------------------------------------------------------------
            sSQL = "CREATE TABLE IF NOT EXISTS `" & sTable & "A` (" & vbCrLf
            ' NO_FAKTUR has the same VARCHAR(20) type here as in the B table, so rows of the two
            ' tables can be matched on it.
            sSQL = sSQL & "  `NO_FAKTUR` VARCHAR(20) DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `REF` VARCHAR(100) DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `TGL` DATETIME DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `JTGL` DATETIME DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `RELASI` VARCHAR(5) DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `NRELASI` VARCHAR(100) DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `SALESMAN` VARCHAR(5) DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `NSALESMAN` VARCHAR(100) DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `NETTO` DOUBLE DEFAULT 0," & vbCrLf
            ' The index clause closes the column list, which is why every column line before it
            ' ends with a comma.
            sSQL = sSQL & "INDEX `TABLE_INDEX` (`NO_FAKTUR`)" & vbCrLf
            sSQL = sSQL & ") ENGINE=InnoDB DEFAULT CHARSET=latin1;" & vbCrLf
            ' Runs the A table statement first; the B statement is only built after this call
            ' returns.
            Call ExecuteSQL(sSQL)
            '------------------------------------------------------------------------------------------------------------------
            sSQL = "CREATE TABLE IF NOT EXISTS `" & sTable & "B` (" & vbCrLf
            sSQL = sSQL & "  `NO_FAKTUR` VARCHAR(20) DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `VOUCHER` VARCHAR(20) DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `TGL` DATETIME DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `REF` VARCHAR(100) DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `TIPE_BAYAR` VARCHAR(5) DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `NTIPE_BAYAR` VARCHAR(100) DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `BAYAR` DOUBLE DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `BIAYA` DOUBLE DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `DISC` DOUBLE DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `DISC1` DOUBLE DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `DISC2` DOUBLE DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `DISC3` DOUBLE DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `DISC4` DOUBLE DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `DISC5` DOUBLE DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `NO_GIRO` VARCHAR(20) DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `UANG_MUKA` VARCHAR(20) DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `FAKTUR_POT_NOTA` VARCHAR(20) DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `SALDO_POT_NOTA` DOUBLE DEFAULT 0," & vbCrLf
            sSQL = sSQL & "INDEX `TABLE_INDEX` (`NO_FAKTUR`)" & vbCrLf
            sSQL = sSQL & ") ENGINE=InnoDB DEFAULT CHARSET=latin1;" & vbCrLf
            Call ExecuteSQL(sSQL)
            '------------------------------------------------------------------------------------------------------------------
        Catch ex As Exception
            ' A bare Throw re-raises the same exception with its original stack trace, so the
            ' caller decides how to report it.
            Throw
        End Try
    End Sub


End Class
