' The library's data layer: the user context, the SQL runners, the error record and the null-safe readers.
Imports System.Data.Common

Partial Public Module eyazdll4
    ''' <summary>The logged-in user and the company he works in.</summary>
    Public KUL As New Kullanici
    ''' <summary>The last failed statement; the program's logger copies it when its SYNC token changes.</summary>
    Public X_SQL_HATASI As New SQL_Hatalari
    Private Hata_Sayaci As Long = 0

    Public Class Kullanici
        ''' <summary>Company table prefix, e.g. tbl_001_.</summary>
        Public tfrm As String = ""
        ''' <summary>Company and period table prefix, e.g. tbl_001_01_.</summary>
        Public tper As String = ""
        ''' <summary>Company table prefix in the central database.</summary>
        Public tfrm_M As String = ""
        Public FIRMA As Integer = 0
        Public FIRMA_EFatura As Integer = 0
        Public KOD As Long = 0
        Public ADI As String = ""
        Public PERSONEL_ID As Long = 0
        Public PERSONEL_ADI As String = ""
        ''' <summary>Comma list of the branches the user may work in, starting with "0".</summary>
        Public YETSUBE As String = "0"
    End Class

    Public Class SQL_Hatalari
        Public Hata_Id As Long
        Public Hata_Kodu As Integer
        Public Hata_Metni As String = ""
        Public Hata_SQL_Baglantisi As String = ""
        Public Hata_SQL_Cumlesi As String = ""
        Public Hata_SQL_Hata_SYNC As String = ""
        Public Hata_Zaman As Date

        Public Sub Temizle()
            Hata_Id = 0
            Hata_Kodu = 0
            Hata_Metni = ""
            Hata_SQL_Baglantisi = ""
            Hata_SQL_Cumlesi = ""
            Hata_SQL_Hata_SYNC = ""
            Hata_Zaman = Nothing
        End Sub
    End Class

    ''' <summary>Records a failed statement in X_SQL_HATASI under a new SYNC token.</summary>
    Private Sub Hata_Kaydet(ByVal ex As Exception, ByVal baglantiStr As String, ByVal sql As String)
        SyncLock X_SQL_HATASI
            Hata_Sayaci += 1
            X_SQL_HATASI.Hata_Id = Hata_Sayaci
            X_SQL_HATASI.Hata_Kodu = If(TypeOf ex Is DbException, CType(ex, DbException).ErrorCode, 0)
            X_SQL_HATASI.Hata_Metni = ex.Message
            X_SQL_HATASI.Hata_SQL_Baglantisi = If(baglantiStr = "", B_SQL, baglantiStr)
            X_SQL_HATASI.Hata_SQL_Cumlesi = sql
            X_SQL_HATASI.Hata_Zaman = Now
            X_SQL_HATASI.Hata_SQL_Hata_SYNC = Guid.NewGuid.ToString
        End SyncLock
    End Sub

    ''' <summary>Runs a query on the connection and returns its rows as a table of that name (empty on failure).</summary>
    Private Function Tablo_Getir(ByVal baglantiStr As String, ByVal sql As String, ByVal tabloAdi As String) As DataTable
        Dim dt As New DataTable(tabloAdi)
        Try
            Using con As DbConnection = Baglanti(baglantiStr), cmd As DbCommand = Komut(con, sql), rdr As DbDataReader = cmd.ExecuteReader()
                For i As Integer = 0 To rdr.FieldCount - 1
                    Dim ad As String = rdr.GetName(i)
                    If ad = "" Then ad = "Column" & (i + 1)
                    Dim kolon As String = ad
                    Dim k As Integer = 1
                    While dt.Columns.Contains(kolon)
                        kolon = ad & k
                        k += 1
                    End While
                    dt.Columns.Add(kolon, rdr.GetFieldType(i))
                Next
                Dim degerler(rdr.FieldCount - 1) As Object
                While rdr.Read()
                    rdr.GetValues(degerler)
                    dt.Rows.Add(degerler)
                End While
            End Using
            dt.AcceptChanges()
        Catch ex As Exception
            Hata_Kaydet(ex, baglantiStr, sql)
            dt = New DataTable(tabloAdi)
        End Try
        Return dt
    End Function

    Public Function SQL_TABLO(ByVal sql As String) As DataTable
        Return Tablo_Getir("", sql, "T")
    End Function

    ''' <summary>(sql, table name), or (connection string, sql) when the second text is a statement.</summary>
    Public Function SQL_TABLO(ByVal metin1 As String, ByVal metin2 As String) As DataTable
        If Trim(metin2).IndexOfAny({" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}) >= 0 Then Return Tablo_Getir(metin1, metin2, "T")
        Return Tablo_Getir("", metin1, metin2)
    End Function

    Public Function SQL_TABLO(ByVal sql As String, ByVal tabloAdi As String, ByVal b1 As Boolean, ByVal b2 As Boolean, ByVal b3 As Boolean) As DataTable
        Return Tablo_Getir("", sql, tabloAdi)
    End Function

    Public Function SQL_TABLO(ByVal baglantiStr As String, ByVal sql As String, ByVal tabloAdi As String, ByVal b1 As Boolean, ByVal b2 As Boolean, ByVal b3 As Boolean) As DataTable
        Return Tablo_Getir(baglantiStr, sql, tabloAdi)
    End Function

    ''' <summary>Runs sqls(1..n) into tables T1..Tn of one DataSet; sqls(0) is not used.</summary>
    Public Function SQL_TABLO(ByVal sqls() As String, ByVal b As Boolean) As DataSet
        Dim ds As New DataSet
        For i As Integer = 1 To sqls.Length - 1
            ds.Tables.Add(Tablo_Getir("", sqls(i), "T" & i))
        Next
        Return ds
    End Function

    Public Function SQL_TABLO_2005(ByVal sql As String) As DataTable
        Return Tablo_Getir("", sql, "T")
    End Function

    Public Function SQL_TABLO_2005(ByVal baglantiStr As String, ByVal sql As String, ByVal tabloAdi As String, ByVal b1 As Boolean, ByVal b2 As Boolean, ByVal b3 As Boolean, ByVal b4 As Boolean) As DataTable
        Return Tablo_Getir(baglantiStr, sql, tabloAdi)
    End Function

    ''' <summary>Runs a statement; False when it fails (then recorded, and shown when mesaj is set).</summary>
    Public Function SQL_KOS(ByVal baglantiStr As String, ByVal sql As String, ByVal mesaj As Boolean) As Boolean
        Try
            Using con As DbConnection = Baglanti(baglantiStr), cmd As DbCommand = Komut(con, sql)
                cmd.ExecuteNonQuery()
            End Using
            Return True
        Catch ex As Exception
            Hata_Kaydet(ex, baglantiStr, sql)
            If mesaj Then MKUTU(ex.Message, "T", "Hata")
            Return False
        End Try
    End Function

    Public Function SQL_KOS(ByVal sql As String, ByVal mesaj As Boolean) As Boolean
        Return SQL_KOS("", sql, mesaj)
    End Function

    Public Function SQL_KOS(ByVal sql As String) As Boolean
        Return SQL_KOS("", sql, False)
    End Function

    Public Function SQL_KOS_2005(ByVal baglantiStr As String, ByVal sql As String, ByVal mesaj As Boolean) As Boolean
        Return SQL_KOS(baglantiStr, sql, mesaj)
    End Function

    ''' <summary>The first field of the query's first row (values as @p0, @p1, ...); Nothing when it fails (then recorded).</summary>
    Private Function Skaler(ByVal sql As String, ByVal ParamArray degerler() As Object) As Object
        Try
            Using con As DbConnection = Baglanti(), cmd As DbCommand = Komut(con, sql, degerler)
                Return cmd.ExecuteScalar()
            End Using
        Catch ex As Exception
            Hata_Kaydet(ex, "", sql)
            Return Nothing
        End Try
    End Function

    ''' <summary>The degerKolon value of the first tablo row whose anahtarKolon equals anahtar, as text ("" when none).</summary>
    Public Function VT_BILGI(ByVal tablo As String, ByVal anahtarKolon As String, ByVal degerKolon As String, ByVal anahtar As Object) As String
        Dim sonuc As Object = Skaler("SELECT " & degerKolon & " FROM " & tablo & " WHERE " & anahtarKolon & " = @p0", anahtar)
        If sonuc Is Nothing OrElse IsDBNull(sonuc) Then Return ""
        Return CStr(sonuc)
    End Function

    ''' <summary>The cell, or Nothing for a missing table, row or column.</summary>
    Private Function Hucre(ByVal dt As DataTable, ByVal satir As Integer, ByVal kolon As String) As Object
        If dt Is Nothing OrElse satir < 0 OrElse satir >= dt.Rows.Count OrElse Not dt.Columns.Contains(kolon) Then Return Nothing
        Return dt.Rows(satir)(kolon)
    End Function

    Private Function Sayi(ByVal deger As Object) As Double
        If deger Is Nothing OrElse IsDBNull(deger) Then Return 0
        If TypeOf deger Is String Then Return Val(deger)
        Try
            Return Convert.ToDouble(deger)
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>The cell as text; "" for DBNull or a missing row.</summary>
    Public Function NULA(ByVal dt As DataTable, ByVal satir As Integer, ByVal kolon As String) As String
        Dim deger As Object = Hucre(dt, satir, kolon)
        If deger Is Nothing OrElse IsDBNull(deger) Then Return ""
        Return CStr(deger)
    End Function

    ''' <summary>The cell as a whole number; 0 for DBNull or a missing row.</summary>
    Public Function NULN(ByVal dt As DataTable, ByVal satir As Integer, ByVal kolon As String) As Long
        Return CLng(Sayi(Hucre(dt, satir, kolon)))
    End Function

    ''' <summary>The cell as a number; 0 for DBNull or a missing row.</summary>
    Public Function NULD(ByVal dt As DataTable, ByVal satir As Integer, ByVal kolon As String) As Double
        Return Sayi(Hucre(dt, satir, kolon))
    End Function

    ''' <summary>A value read with NULA as an SQL literal for a column of the given .NET type (NULL when empty).</summary>
    Public Function Tip_Don(ByVal deger As String, ByVal tipAdi As String) As String
        Select Case tipAdi
            Case "String", "Char", "Guid"
                Return "N'" & Replace(deger, "'", "''") & "'"
            Case "Boolean"
                If deger = "" Then Return "NULL"
                Return If(CBool(deger), "1", "0")
            Case "DateTime"
                If deger = "" Then Return "NULL"
                Return "'" & CDate(deger).ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "'"
            Case "Byte", "SByte", "Int16", "Int32", "Int64", "UInt16", "UInt32", "UInt64", "Decimal", "Double", "Single"
                If deger = "" Then Return "NULL"
                Return Str(Sayi(deger)).Trim
            Case Else
                Return "NULL"
        End Select
    End Function

    ''' <summary>A value holder; callers only size and clear arrays of it.</summary>
    Public Class Bilgi_Deger
    End Class

    Public Sub Temizle(ByRef d() As Bilgi_Deger)
        For i As Integer = 0 To d.Length - 1
            d(i) = New Bilgi_Deger
        Next
    End Sub

    ''' <summary>Stock card values that price rules read.</summary>
    Public Class STOK_BILGI
        Public SKART As New Stok_Karti

        Public Class Stok_Karti
            ''' <summary>"D" when the price includes VAT, "H" when it does not.</summary>
            Public S23_kdvdh As String = ""
            ''' <summary>Sales VAT percent.</summary>
            Public S08_sakdvor As Double
        End Class
    End Class

    ''' <summary>Document numbering.</summary>
    Public Class TSAY
        ''' <summary>The next free invoice id of the type: the highest one in stkcmas/stkhmas plus adim.</summary>
        Public Shared Function MAX_FIS_SCFAT(ByVal tur As Long, ByVal adim As Integer) As Long
            Dim enBuyuk As Long = 0
            For Each tablo As String In {"stkcmas", "stkhmas"}
                enBuyuk = Math.Max(enBuyuk, CLng(Sayi(Skaler("SELECT MAX(a_id) FROM " & KUL.tper & tablo & " WHERE a_tur = @p0", tur))))
            Next
            Return enBuyuk + adim
        End Function
    End Class
End Module
