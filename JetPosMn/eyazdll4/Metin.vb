' The library's plain text, number and check helpers.
Imports System.Globalization

Partial Public Module eyazdll4
    ''' <summary>A number shown with group separators turned back into text Val reads (1,234.50 to 1234.50).</summary>
    Public Function V_SIL(ByVal metin As String) As String
        Dim nf As NumberFormatInfo = CultureInfo.CurrentCulture.NumberFormat
        metin = Replace(metin, nf.NumberGroupSeparator, "")
        Return Replace(metin, nf.NumberDecimalSeparator, ".")
    End Function

    ''' <summary>Rounds to the given number of decimals, halves away from zero.</summary>
    Public Function kurus(ByVal deger As Double, ByVal basamak As Integer) As Double
        Return Math.Round(deger, basamak, MidpointRounding.AwayFromZero)
    End Function

    ''' <summary>The text padded or cut to exactly uzunluk characters, left ("SOL") or right ("SAG") aligned.</summary>
    Public Function Yasla(ByVal metin As String, ByVal uzunluk As Integer, ByVal yon As String) As String
        If metin Is Nothing Then metin = ""
        If metin.Length > uzunluk Then Return metin.Substring(0, uzunluk)
        If yon = "SAG" Then Return metin.PadLeft(uzunluk)
        Return metin.PadRight(uzunluk)
    End Function

    ''' <summary>Text made safe inside an SQL N'...' literal.</summary>
    Public Function TIRNAK(ByVal metin As String) As String
        Return Replace(metin, "'", "''")
    End Function

    ''' <summary>An amount for display, with group separators and two decimals.</summary>
    Public Function FORMATLA(ByVal deger As Double) As String
        Return Format(deger, "#,##0.00")
    End Function

    ''' <summary>An amount in Turkish words, with the unit and sub-unit names (e.g. "Yüz Yirmi Türk Lirası Elli Kuruş").</summary>
    Public Function SOKU(ByVal tutar As Double, ByVal birimAdi As String, ByVal altBirimAdi As String) As String
        tutar = Math.Abs(Math.Round(tutar, 2, MidpointRounding.AwayFromZero))
        Dim ana As Long = CLng(Math.Floor(tutar))
        Dim alt As Long = CLng(Math.Round((tutar - ana) * 100))
        Dim sonuc As String = If(ana = 0, "Sıfır", Sayi_Oku(ana)) & " " & birimAdi
        If alt > 0 Then sonuc &= " " & Sayi_Oku(alt) & " " & altBirimAdi
        Return sonuc.Trim
    End Function

    Private Function Sayi_Oku(ByVal sayi As Long) As String
        Dim birler() As String = {"", "Bir", "İki", "Üç", "Dört", "Beş", "Altı", "Yedi", "Sekiz", "Dokuz"}
        Dim onlar() As String = {"", "On", "Yirmi", "Otuz", "Kırk", "Elli", "Altmış", "Yetmiş", "Seksen", "Doksan"}
        Dim gruplar() As String = {"", "Bin", "Milyon", "Milyar", "Trilyon", "Katrilyon"}
        Dim sonuc As String = ""
        Dim g As Integer = 0
        While sayi > 0
            Dim uc As Integer = CInt(sayi Mod 1000)
            If uc > 0 Then
                Dim yuz As Integer = uc \ 100, onl As Integer = (uc \ 10) Mod 10, bir As Integer = uc Mod 10
                Dim kelime As String = ""
                If yuz > 1 Then kelime &= birler(yuz) & " "
                If yuz > 0 Then kelime &= "Yüz "
                kelime &= onlar(onl) & " "
                ' One thousand is said "Bin", not "Bir Bin".
                If Not (g = 1 AndAlso uc = 1) Then kelime &= birler(bir)
                sonuc = kelime.Trim & " " & gruplar(g) & " " & sonuc
            End If
            sayi \= 1000
            g += 1
        End While
        Return String.Join(" ", sonuc.Split({" "c}, StringSplitOptions.RemoveEmptyEntries))
    End Function

    ''' <summary>The MD5 hash of the text (UTF-8) as lower-case hex.</summary>
    Public Function MD5_Hesapla(ByVal metin As String) As String
        Using md5 As Security.Cryptography.MD5 = Security.Cryptography.MD5.Create()
            Dim hash() As Byte = md5.ComputeHash(System.Text.Encoding.UTF8.GetBytes(metin))
            Return BitConverter.ToString(hash).Replace("-", "").ToLowerInvariant
        End Using
    End Function

    ''' <summary>Checks the two check digits of an 11-digit Turkish identity number.</summary>
    Public Function TCKimlikDogrulama(ByVal tc As String) As Boolean
        tc = Trim(tc)
        If tc.Length <> 11 OrElse tc.StartsWith("0") Then Return False
        Dim d(10) As Integer
        For i As Integer = 0 To 10
            If Not Char.IsDigit(tc(i)) Then Return False
            d(i) = AscW(tc(i)) - 48
        Next
        Dim tek As Integer = d(0) + d(2) + d(4) + d(6) + d(8)
        Dim cift As Integer = d(1) + d(3) + d(5) + d(7)
        If ((tek * 7 - cift) Mod 10 + 10) Mod 10 <> d(9) Then Return False
        Dim toplam As Integer = 0
        For i As Integer = 0 To 9
            toplam += d(i)
        Next
        Return toplam Mod 10 = d(10)
    End Function

    ''' <summary>Whether the file exists.</summary>
    Public Function VAR_MI(ByVal dosya As String) As Boolean
        Return IO.File.Exists(dosya)
    End Function
End Module
