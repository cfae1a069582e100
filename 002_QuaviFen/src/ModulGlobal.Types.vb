' Shared types for the module: a blur-behind interop structure, descriptors for lookup prompts and
' reports, and option enums. It also provides helpers that insert a separator row into a
' financial-statement layout table, read and write per-instance settings, and reset every user's
' wallpaper in MLOGIN. The helpers share the connection CN and the buffer sSQL through ExecuteSQL
' and OpenConnection.
Imports BELREVEX.CELLULAR
Imports System.IO
Imports System.Runtime.CompilerServices
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors
Imports System.Drawing

Partial Module ModulGlobal

   ''' <summary>
   ''' The field order and types mirror the native DWM blur-behind layout, so keep them unchanged if
   ''' this structure is marshaled.
   ''' </summary>
   Public Structure DWM_BLURBEHIND
      Public dwFlags As Integer
      Public fEnable As Boolean
      Public hRgnBlur As IntPtr
      Public fTransitionOnMaximized As Boolean
   End Structure
   Public Structure sPrompt
      Public sQuery As String
      Public sTable As String
      Public sHeader() As String
      Public bWhere As Boolean
      Public sOrder() As String
      Public iWidth() As Integer
      Public bVisible() As Boolean
      Public bBarang As Boolean
      Public eMaster As enumMaster
      Public bRelasi As Boolean
      Public eJenisTrans As ModuleProject.eJTrans
      Public sLimit As String
      Public sCON_STRING As String
   End Structure
   Public Enum eKANTOR : BELREVEX : S3 : End Enum
   Public Enum eBahasa : ID : EN : MD : End Enum
   Public Enum ePort : LPT1 : COM1 : USB : End Enum
   Public Enum eInputSP : PotongNotaSupplier : TerimaUangService : PotongNotaPelanggan : GantiUangService : End Enum
   Public Enum enumMaster : BUKAN_MASTER = 0 : GUDANG : SATUAN : KLPBARANG : BARANG : LOKASI : SUPPLIER : SALESMAN : WILAYAH : PELANGGAN : TIPEBAYAR : End Enum
   Public Enum eTipeKertas
      HalfContinousForm = 0
      FullContinousForm = 1
   End Enum
   Structure sReport
      Public sJudul As String
      Public sPath As String
      Public sSelection As String
      Public sNamaFormula() As String
      Public sValueFormula() As String
      Public bPrint As Boolean
      Public bFaktur As Boolean
      Public sTable As ModuleProject.eJTrans
      Public sBukti As String
   End Structure
   ''' <summary>
   ''' Adds a blank SEPARATOR row to the profit-and-loss layout when bLR is true, otherwise to the
   ''' balance-sheet layout, placing it right after position URUT2 inside group URUT1.
   ''' </summary>
   Friend Sub CreateSeparator(URUT1 As Integer, URUT2 As Integer, bLR As Boolean)
      Dim KODE, KET, TIPE, I_LEVEL, LEVEL1, LEVEL2, LEVEL3, LEVEL4, LEVEL5, LEVEL6, SALDO_NORMAL, SUB_PERKIRAAN As String
      Dim KEUANGAN As String
      KODE = "SEPARATOR"
      KET = ""
      TIPE = "0"
      I_LEVEL = "1"
      LEVEL1 = ""
      LEVEL2 = ""
      LEVEL3 = ""
      LEVEL4 = ""
      LEVEL5 = ""
      LEVEL6 = ""
      KEUANGAN = ""
      SALDO_NORMAL = ""
      SUB_PERKIRAAN = ""
      ' Shifts the later rows down first, so the new row gets a free slot and is not itself
      ' shifted. For example, with URUT1=3 and URUT2=5, rows 6 and 7 become 7 and 8, and the
      ' separator takes 6.
      ExecuteSQL("UPDATE " & IIf(bLR, "MFORMLABARUGI", "MFORMNERACA") & " SET URUT2=URUT2+1 WHERE URUT1='" & URUT1 & "' AND URUT2>'" & URUT2 & "'")
      sSQL = "INSERT INTO " & IIf(bLR, "MFORMLABARUGI", "MFORMNERACA") & "(KODE,KET,TIPE,I_LEVEL,LEVEL1,LEVEL2,LEVEL3,LEVEL4,LEVEL5,LEVEL6,KEUANGAN,SALDO_NORMAL,SUB_PERKIRAAN,DARI,SAMPAI,URUT1,URUT2) VALUES (" & vbCrLf
      sSQL &= "'" & KODE & "','" & KET & "','" & TIPE & "','" & I_LEVEL & "','" & LEVEL1 & "','" & LEVEL2 & "','" & LEVEL3 & "','" & LEVEL4 & "','" & LEVEL5 & "','" & LEVEL6 & "','" & KEUANGAN & "','" & SALDO_NORMAL & "','" & SUB_PERKIRAAN & "',''," & "''," & URUT1 & "," & URUT2 + 1 & ")"
      ExecuteSQL(sSQL)
   End Sub
   Public Function SaveRegistry(ByVal sNamaKey As String, ByVal sIsiKey As String) As Boolean
      Try
         ' The application key joins sID with the first command-line argument, so instances
         ' started with different arguments keep separate RegForm values. Any failure returns
         ' False.
         SaveSetting(sID & CommandLineArgs(0), "RegForm", sNamaKey, sIsiKey)
         Return True
      Catch ex As Exception
         Return False
      End Try
   End Function
   Public Function GetRegistry(ByVal sNamaKey As String, ByVal sDefaultKey As String) As String
      Try
         ' On an exception this returns an empty string, not sDefaultKey.
         Return GetSetting(sID & CommandLineArgs(0), "RegForm", sNamaKey, sDefaultKey)
      Catch ex As Exception
         Return ""
      End Try
   End Function
   Public Sub ResetAllGambarUser()
      Dim ResultStr() As String = OpenConnection().Split(";"c)
      ' OpenConnection reports failure as "0;message" or "1;message". The message is shown and
      ' nothing is updated.
      Select Case ResultStr(0)
         Case "0", "1"
            MsgBox(ResultStr(1))
            Return
         Case Else
      End Select
      Dim cmdMySQL As MySqlCommand = CN.CreateCommand()
      Dim sQuery As String
      ' There is no WHERE clause, so every login row gets the same wallpaper and SIZE_MODE '1'.
      sQuery = "UPDATE MLOGIN Set WALLPAPER=@Gambar,SIZE_MODE='1' "
      cmdMySQL.CommandText = sQuery
      Dim Image As Byte()
      Try
         Dim ms As New IO.MemoryStream()
         ' The picDummy image is encoded as JPEG bytes and bound as a parameter rather than
         ' written into the SQL text.
         Dim bmpImage As Bitmap = CType(frmUtama.picDummy.Image, Bitmap)
         bmpImage.Save(ms, Imaging.ImageFormat.Jpeg)
         Image = ms.ToArray()
         ms.Close()
         cmdMySQL.Parameters.AddWithValue("@Gambar", Image)
         cmdMySQL.ExecuteNonQuery()
      Catch ex As Exception
         MessageBox.Show(ex.Message)
      End Try
      ' This runs after success or a shown error, so the connection opened above is closed on both
      ' paths.
      cmdMySQL.Dispose()
      CN.Close()
   End Sub
End Module
