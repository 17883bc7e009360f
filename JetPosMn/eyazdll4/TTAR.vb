' The library's date helpers: today's date in the program's short form and its parts, and the form SQL takes.
Imports System.Globalization

Partial Public Module eyazdll4
    Public Class TTAR
        Private Shared ReadOnly Bicimler() As String = {"d.M.yyyy", "d.M.yyyy H:m:s", "d.M.yyyy H:m"}

        ''' <summary>Today as the short date the program shows (dd.MM.yyyy).</summary>
        Public Shared Function TARIH() As String
            Return Date.Today.ToShortDateString
        End Function

        ''' <summary>A dd.MM.yyyy date (with or without a time) as yyyy-MM-dd[ HH:mm:ss] for SQL; other text comes back unchanged.</summary>
        Public Shared Function TR2UK(ByVal tarih As String) As String
            Dim d As Date
            If Not Date.TryParseExact(Trim(tarih), Bicimler, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return tarih
            If tarih.Contains(":") Then Return d.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
            Return d.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)
        End Function

        Private Shared Function Coz(ByVal tarih As String) As Date
            Dim d As Date
            If Date.TryParseExact(Trim(tarih), Bicimler, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
            Return CDate(tarih)
        End Function

        ''' <summary>The day of a date, two digits.</summary>
        Public Shared Function S_GUN(ByVal tarih As String) As String
            Return Coz(tarih).ToString("dd", CultureInfo.InvariantCulture)
        End Function

        ''' <summary>The month of a date, two digits.</summary>
        Public Shared Function S_AY(ByVal tarih As String) As String
            Return Coz(tarih).ToString("MM", CultureInfo.InvariantCulture)
        End Function

        ''' <summary>The year of a date, four digits.</summary>
        Public Shared Function S_SENE(ByVal tarih As String) As String
            Return Coz(tarih).ToString("yyyy", CultureInfo.InvariantCulture)
        End Function

        ''' <summary>The last day of the month.</summary>
        Public Shared Function AY_SONU_BUL(ByVal ay As Integer, ByVal yil As Integer) As Integer
            Return Date.DaysInMonth(yil, ay)
        End Function
    End Class
End Module
