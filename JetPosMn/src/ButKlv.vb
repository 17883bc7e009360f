' The payment screen's numeric keypad: the library's on-screen keyboard with number keys only.
Public Class ButKlv
    Inherits eyaz.eklavye

    ''' <summary>Digits, the decimal separator of the culture the program runs in, and back space.</summary>
    Protected Overrides Function Tuslar() As String()
        Return {"789", "456", "123", Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator & "0←"}
    End Function
End Class
