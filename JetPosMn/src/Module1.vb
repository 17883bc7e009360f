' The terminal's own settings (branch, warehouse, cash desk, banks, city, currency ids, the local and central connections), set at start.
Imports System.Data.Common
Imports System.Globalization
Imports System.Threading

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

    ''' <summary>
    ''' What the program does before the sales screen opens: culture, connections, company and terminal settings,
    ''' the e-invoice settings of the company, the licence, the user, and the SQL error logger.
    ''' </summary>
    Sub Baslat()
        ' Turkish dates (dd.MM.yyyy) with "." as the decimal separator, as the amounts pasted into SQL text need.
        Dim kultur As New CultureInfo("tr-TR")
        kultur.NumberFormat.NumberDecimalSeparator = "."
        kultur.NumberFormat.NumberGroupSeparator = ","
        kultur.NumberFormat.CurrencyDecimalSeparator = "."
        kultur.NumberFormat.CurrencyGroupSeparator = ","
        kultur.DateTimeFormat.ShortDatePattern = "dd.MM.yyyy"
        CultureInfo.DefaultThreadCurrentCulture = kultur
        Thread.CurrentThread.CurrentCulture = kultur

        SQL_SAGLAYICI = My.Settings.SQL_Saglayici
        B_SQL = My.Settings.B_SQL
        L_SQL = If(My.Settings.L_SQL = "", B_SQL, My.Settings.L_SQL)
        T_SQL = If(My.Settings.T_SQL = "", B_SQL, My.Settings.T_SQL)

        KUL.tfrm = My.Settings.KUL_tfrm
        KUL.tper = My.Settings.KUL_tper
        KUL.tfrm_M = My.Settings.KUL_tfrm_M
        KUL.FIRMA = My.Settings.KUL_FIRMA

        DEPO_LOCAL = My.Settings.DEPO_LOCAL
        SUBE_LOCAL = My.Settings.SUBE_LOCAL
        LKASA1 = My.Settings.LKASA1
        LBANKA1 = My.Settings.LBANKA1
        LBANKA2 = My.Settings.LBANKA2
        KUR_EURO_ID = My.Settings.KUR_EURO_ID
        KUR_DOLAR_ID = My.Settings.KUR_DOLAR_ID
        LSEHIR = My.Settings.LSEHIR

        EntegreFirma = Val(VT_BILGI("tbl_efirma", "a_id", "a_entegrefirma", KUL.FIRMA))
        EntegreKul = VT_BILGI("tbl_efirma", "a_id", "a_entegrekul", KUL.FIRMA)
        EntegreSifre = VT_BILGI("tbl_efirma", "a_id", "a_entegresifre", KUL.FIRMA)
        KUL.FIRMA_EFatura = EntegreFirma
        EFYSKontrol = My.Settings.EFYSKontrol
        EFYSMail = My.Settings.EFYSMail
        EFYSSeriNo = My.Settings.EFYSSeriNo

        ' The work folder the e-invoice viewer writes its XSLT, CSS and HTML into.
        IO.Directory.CreateDirectory(tempPath)

        demo_mod = Not Lisan_Aktivasyon()

        Kul_Yetki_Yukle(B_SQL, KUL.tfrm)

        SQL_TH = New Thread(AddressOf SQL_Hatalarini_Yakala)
        SQL_TH.IsBackground = True
        SQL_TH.Start()
    End Sub

    ''' <summary>Runs sql on the given connection, its values handed as parameters @p0, @p1, ...; the rows it gives come back as table T.</summary>
    Function SQL_Param(ByVal baglantiStr As String, ByVal sql As String, ByVal ParamArray degerler() As Object) As DataTable
        Dim Tablo As New DataTable("T")
        Using con As DbConnection = SQL_Fabrika().CreateConnection()
            con.ConnectionString = baglantiStr
            con.Open()
            Using cmd As DbCommand = con.CreateCommand(), adp As DbDataAdapter = SQL_Fabrika().CreateDataAdapter()
                cmd.CommandText = sql
                For Each deger As Object In degerler
                    Dim prm As DbParameter = cmd.CreateParameter()
                    prm.ParameterName = "@p" & cmd.Parameters.Count
                    prm.Value = If(deger, DBNull.Value)
                    cmd.Parameters.Add(prm)
                Next
                adp.SelectCommand = cmd
                adp.Fill(Tablo)
            End Using
        End Using
        Return Tablo
    End Function
End Module
