' The terminal's own settings (branch, warehouse, cash desk, banks, city, currency ids, the local and central connections), set at start.
Module Module1
    Public DEPO_LOCAL As Integer
    Public SUBE_LOCAL As Integer
    Public LKASA1 As Integer
    Public LBANKA1 As Integer
    Public LBANKA2 As Integer
    Public KUR_EURO_ID As Integer
    Public KUR_DOLAR_ID As Integer
    Public LSEHIR As String = ""
    Public L_SQL As String = ""
    Public T_SQL As String = ""
End Module
