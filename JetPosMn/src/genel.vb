' Holds the program's shared global state and a few helpers: thread slots, mode flags, settings
' strings, and Turkish caption text for screens. The helpers escape Turkish letters, read the
' server and database names out of eyazdll4.B_SQL, look up a currency rate, and compute a weekday
' collection date. The rate and date helpers query the database through SQL_TABLO and VT_BILGI,
' and use TTAR for date text.
Imports Lannolix
Imports LANNOLIX.Eyazdll4
Imports System.Threading

Partial Module genel
    Public SQL_TH As Thread
    Public TH_tbl As Thread
    Public demo_mod As Boolean
    Public paket_mod As Integer
    ''' <summary>
    ''' The ANSI kernel32 call returns the volume serial through the ByRef argument, and the text
    ''' outputs through StringBuilder buffers whose sizes are passed alongside.
    ''' </summary>
    Public Declare Function GetVolumeInformation Lib "kernel32" Alias "GetVolumeInformationA" (ByVal lpRootPathName As String, ByVal lpVolumeNameBuffer As System.Text.StringBuilder, ByVal nVolumeNameSize As Integer, ByRef lpVolumeSerialNumber As Integer, ByVal lpMaximumComponentLength As Integer, ByVal lpFileSystemFlags As Integer, ByVal lpFileSystemNameBuffer As System.Text.StringBuilder, ByVal nFileSystemNameSize As Integer) As Integer
    Public SQL_RC As New List(Of eyazdll4.SQL_Hatalari)
    Public Efatura As Boolean = False

    Public IadeFatYetki As Boolean = False
    Public EFYSKontrol As Boolean = False
    Public EFYSMail As String = ""
    Public EFYSSeriNo As String = ""

    ''' <summary>
    ''' The folder path has no trailing backslash, so callers must add one before appending a file
    ''' name.
    ''' </summary>
    Public tempPath As String = Application.StartupPath & "\eyaztemp"
    Public ResimGoster As Boolean = False
    Public EntegreKul As String = ""
    Public EntegreSifre As String = ""
    Public EntegreFirma As Integer = 0

    Public XL_SatirSayisi As String = "Satır Sayısı"
    Public XL_TahsilatOzet As String = "Tahsilat Özet"
    Public XL_TahsilatDetay As String = "Tahsilat Detay"

    Public XL_UrunAdi As String = "Ürün Adı"
    Public XL_UrunKodu As String = "Ürün Kodu"

    Public LX_BANKATICARI As String = "Ticari Hesap"
    Public LX_BANKAKREDI As String = "Kredi Hesabı"
    Public LX_MUHANAHESAP As String = "Ana Hesap"

    Public LX_MUHTALIHESAP As String = "Tali Hesap"

    Public XL_ONAYLA As String = "&Onayla"
    Public XL_ONAYIPTAL As String = "&Onay İptal"


    Public XL_DEPOMERKEZ As String = "Merkez Depo"
    Public XL_DEPOREZERV As String = "Rezerve Depo"
    Public XL_DEPOTALI As String = "Tali Depo"
    Public XL_URUNBarkod As String = "Ürün Barkodu"
    Public XL_MusteriBarkod As String = "Müşteri Barkodu"

    Public XL_MusteriAdi As String = "Müşteri Adı"
    Public XL_UyeNumarasi As String = "Üye Numarası"


    Function AnsiTurk(ByVal Metin As String) As String
        Metin = Metin.Replace("ğ", "\u011f")
        Metin = Metin.Replace("Ğ", "\u011e")
        Metin = Metin.Replace("ı", "\u0131")
        Metin = Metin.Replace("İ", "\u0130")
        Metin = Metin.Replace("ö", "\u00f6")
        Metin = Metin.Replace("Ö", "\u00d6")
        Metin = Metin.Replace("ü", "\u00fc")
        Metin = Metin.Replace("Ü", "\u00dc")
        Metin = Metin.Replace("ş", "\u015f")
        Metin = Metin.Replace("Ş", "\u015e")
        Metin = Metin.Replace("ç", "\u00e7")
        Metin = Metin.Replace("Ç", "\u00c7")
        Return Metin

    End Function
    Function SQL_DB_Bilgi() As String
        Dim KS As String = ""
        Dim bas As Long = 0
        Dim son As Long = 0

        Dim DBSer As String = ""
        Dim DBAd As String = ""

        KS = eyazdll4.B_SQL
        Try
            ' With "Data Source=SRV;Initial Catalog=DB;", bas is 1 and son is 16, so Mid takes
            ' 16-1-12=3 characters from position 13, giving "SRV". If no semicolon follows, son is
            ' 0, the length is negative, and Mid throws; the catch then leaves that part empty.
            bas = InStr(KS, "Data Source=")
            son = InStr(bas + 1, KS, ";", vbTextCompare)
            DBSer = Mid(KS, bas + 12, son - bas - 12)
        Catch ex As Exception
        End Try
        Try
            bas = InStr(KS, "Initial Catalog=")
            son = InStr(bas + 1, KS, ";", vbTextCompare)
            DBAd = Mid(KS, bas + 16, son - bas - 16)
        Catch ex As Exception
        End Try
        ' The example above yields "SQL_DB:SRV@DB".
        Return "SQL_DB:" & DBSer & "@" & DBAd
    End Function
    ''' <summary>
    ''' Returns only a_spsatis, even though the query selects every rate column.
    ''' </summary>
    Function doviz_kuru(ByVal ID As Long, ByVal TARIH As String) As Double
        Dim T As DataTable
        Dim sorgu As String
        Dim kr As Double
        kr = 0
        ' An empty date means today; the value is converted with TR2UK before it is placed in the
        ' query text.
        If TARIH = "" Then TARIH = TTAR.TARIH()
        sorgu = ""
        sorgu = "SELECT a_tarih, a_did, a_mbalis, a_mbsatis, a_spalis, a_spsatis, a_x1alis, a_x1satis, a_x2alis, a_x2satis"
        sorgu += " FROM tbl_dovkur "
        sorgu += " WHERE (a_tarih = N'" & TTAR.TR2UK(TARIH) & "') AND (a_did = " & ID & ")"
        T = SQL_TABLO(sorgu)
        kr = NULD(T, 0, "a_spsatis")
        ' A zero on the exact date falls back to the newest earlier row for the same currency. If
        ' that is also zero, the function returns 1, so callers never get 0.
        If kr = 0 Then
            sorgu = ""
            sorgu = "SELECT TOP 1 a_tarih, a_did, a_mbalis, a_mbsatis, a_spalis, a_spsatis, a_x1alis, a_x1satis, a_x2alis, a_x2satis"
            sorgu += " FROM tbl_dovkur"
            sorgu += " WHERE (a_tarih < N'" & TTAR.TR2UK(TARIH) & "') AND (a_did = " & ID & ")"
            sorgu += " ORDER BY a_tarih DESC"
            T = SQL_TABLO(sorgu)
            If NULD(T, 0, "a_spsatis") <> 0 Then
                kr = NULD(T, 0, "a_spsatis")
            Else
                kr = 1
            End If
        End If
        Return kr
    End Function
    Public Function Vade_Tahsil_TarihiBul(ByVal Bnk As Long, ByVal ISLTar As String) As String

        Dim TG As Long = 0
        Dim ATRH As DateTime
        Dim TTRH As DateTime
        ' Val turns a missing or non-numeric a_hesgun into 0 days.
        TG = Val(VT_BILGI(KUL.tfrm & "banka", "a_id", "a_hesgun", Bnk))
        Try
            ATRH = CDate(ISLTar)
        Catch ex As Exception
            ATRH = Date.Today
        End Try
        ATRH = DateAdd(DateInterval.Day, TG, ATRH)
        ' Weekend results move to the next Monday. For example, a Thursday plus 2 days lands on a
        ' Saturday, and adding 2 more days gives Monday.
        Select Case ATRH.DayOfWeek
            Case DayOfWeek.Saturday
                TTRH = DateAdd(DateInterval.Day, 2, ATRH)
            Case DayOfWeek.Sunday
                TTRH = DateAdd(DateInterval.Day, 1, ATRH)
            Case Else
                TTRH = ATRH
        End Select
        ' ToShortDateString formats the date in the current culture.
        Return TTRH.ToShortDateString

    End Function

End Module
