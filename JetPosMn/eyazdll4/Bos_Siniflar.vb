' Classes the program only creates and never asks anything of (Tahsilat's TERS_ISLEM, Musteri's IZGARA2).

''' <summary>Reverse-transaction holder of the payment screen.</summary>
Public Class TERS_ISLEM
End Class

''' <summary>Second grid helper of the customer search.</summary>
Public Class IZGARA2
End Class
