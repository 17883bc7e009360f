' The payment screen's numeric keypad: the library's on-screen keyboard with number keys only.
Public Class ButKlv
    Inherits eyaz.eklavye

    Protected Overrides Function Tuslar() As String()
        Return {"789", "456", "123", ",0←"}
    End Function
End Class
