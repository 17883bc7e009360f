Imports System.Reflection

''' <summary>What the tests of the program's jobs share: the program started once for the run as it starts on its own
''' (Baslat), with the settings of this assembly's .config. After each test no form is left open, what the test changed
''' of the start's user, company, e-invoice and licence state is put back, and so is this assembly's .config.</summary>
Public MustInherit Class Baslangic
    Implements IDisposable

    ' Under Mono the first web service client puts System.Web's configuration in place of this assembly's .config for
    ' the whole domain; it is put back after each test so that the tests after it still read their .config.
    Private Shared ReadOnly Yapilandirma As Object = GetType(Configuration.ConfigurationManager).GetProperty("ConfigurationSystem",
        BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing)

    Shared Sub New()
        ' Under Mono, My.Settings reads the runner's own .config: the program's settings are handed over from this
        ' assembly's .config, then the program starts as it does on its own.
        Dim config = Xml.Linq.XDocument.Load(AppDomain.CurrentDomain.SetupInformation.ConfigurationFile)
        For Each ayar In config.Root.<applicationSettings>.<JetPosMn.My.MySettings>.<setting>
            Global.JetPosMn.My.MySettings.Default(ayar.@name) = ayar.<value>.Value
        Next
        Baslat()
        ' The SQL error logger would empty the error record the tests read.
        SQL_TH.Abort()
    End Sub

    ' The start's values that tests change for their own case, put back after each test.
    Private ReadOnly Firma As Integer = KUL.FIRMA, Kod As Long = KUL.KOD, Entegre As Integer = EntegreFirma, Sifre As String = EntegreSifre,
        EFYS As Boolean = EFYSKontrol, Demo As Boolean = demo_mod, Sehir As String = LSEHIR

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        KUL.FIRMA = Firma : KUL.KOD = Kod : EntegreFirma = Entegre : EntegreSifre = Sifre : EFYSKontrol = EFYS : demo_mod = Demo : LSEHIR = Sehir
        GetType(Configuration.ConfigurationManager).GetMethod("ChangeConfigurationSystem", BindingFlags.Static Or BindingFlags.NonPublic).Invoke(Nothing, {Yapilandirma})
    End Sub

    ''' <summary>Runs a statement whose values are parameters @p0, @p1, ...</summary>
    Protected Shared Sub Yaz(ByVal sql As String, ByVal ParamArray degerler() As Object)
        SQL_Param(B_SQL, sql, degerler)
    End Sub

    ''' <summary>The number a query with parameters @p0, @p1, ... gives (0 for none).</summary>
    Protected Shared Function Sayi(ByVal sql As String, ByVal ParamArray degerler() As Object) As Double
        Dim T As DataTable = SQL_Param(B_SQL, sql, degerler)
        If T.Rows.Count = 0 OrElse IsDBNull(T.Rows(0)(0)) Then Return 0
        Return CDbl(T.Rows(0)(0))
    End Function

    ''' <summary>The sales screen with a line for each stock code scanned, for customer cari, on a licensed terminal
    ''' (the demo limit on sales is the sales screen's, not these tests').</summary>
    Protected Shared Function Satis_Hazirla(ByVal cari As Long, ByVal ParamArray kodlar() As String) As Satis
        demo_mod = False
        Dim S As New Satis
        S.Show()
        For Each kod As String In kodlar
            S.TextBox1.Text = kod
            Bas(S.TextBox1, Keys.Enter)
        Next
        S.Label6.Tag = cari
        S.Label6.Text = VT_BILGI(KUL.tfrm & "cari", "a_id", "a_adi", cari)
        Return S
    End Function
End Class
