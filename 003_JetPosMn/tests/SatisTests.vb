''' <summary>The program's start (Baslat) and the sales screen, against the sample company in the stand-in database.</summary>
Public Class SatisTests
    Implements IDisposable

    Public Sub New()
        ' Under Mono, My.Settings reads the runner's own .config: the program's settings are handed over from this
        ' assembly's .config, then the program starts as it does on its own.
        Dim config = Xml.Linq.XDocument.Load(AppDomain.CurrentDomain.SetupInformation.ConfigurationFile)
        For Each ayar In config.Root.<applicationSettings>.<JetPosMn.My.MySettings>.<setting>
            Global.JetPosMn.My.MySettings.Default(ayar.@name) = ayar.<value>.Value
        Next
        Baslat()
    End Sub

    ' The SQL error logger would empty the error record other tests read.
    Public Sub Dispose() Implements IDisposable.Dispose
        SQL_TH.Abort()
    End Sub

    <Fact>
    Public Sub Baslat_ayarlari_firmayi_kullaniciyi_ve_lisansi_yukler()
        Assert.Equal("JetPos.SqlStandIn", SQL_SAGLAYICI)
        Assert.Equal(B_SQL, Module1.L_SQL)
        Assert.Equal("tbl_001_", KUL.tfrm)
        Assert.Equal("tbl_001_01_", KUL.tper)
        Assert.Equal(1, KUL.FIRMA)
        Assert.Equal(1, Module1.DEPO_LOCAL)
        Assert.Equal(1, Module1.LKASA1)
        Assert.Equal(2, Module1.KUR_EURO_ID)
        Assert.Equal(3, Module1.KUR_DOLAR_ID)
        ' The company's e-invoice integrator and account come from tbl_efirma.
        Assert.Equal(2, EntegreFirma)
        Assert.Equal("jetpos", EntegreKul)
        Assert.Equal(1, KUL.KOD)
        Assert.Equal("Ayşe Kasiyer", KUL.PERSONEL_ADI)
        Assert.Equal("0,1", KUL.YETSUBE)
        ' No licence here: the program runs in demo mode.
        Assert.True(demo_mod)
        Assert.True(SQL_TH.IsAlive)
        ' Dates as dd.MM.yyyy, numbers with "." for the SQL text.
        Assert.Equal(Date.Today.ToString("dd.MM.yyyy"), TTAR.TARIH())
        Assert.Equal("1.5", CStr(1.5))
    End Sub

    <Fact>
    Public Sub Satis_koddan_ve_barkoddan_satir_ekler_ve_toplami_tutar()
        Dim F As New Satis
        F.Show()
        For Each Kod As String In {"STK001", "8690000000042"}
            F.TextBox1.Text = Kod
            GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F.TextBox1, {New KeyEventArgs(Keys.Enter)})
        Next

        Assert.Equal(2, F.XGrid1.RowCount)
        Assert.Equal("Kahve Makinesi", NULA(F.XGrid1, 1, "a_adi"))
        Assert.Equal("ADET", NULA(F.XGrid1, 1, "a_birim"))
        Assert.Equal(18.0, NULD(F.XGrid1, 1, "a_kdvoran"))
        ' The card's sale price is 90 EUR, taken in TL at the sample rate of 35.30.
        Assert.Equal(3177.0, NULD(F.XGrid1, 1, "a_fiyat"))
        Assert.Equal("3,187.00", F.L_Toplam.Text)

        ' While SW is up (Tahsilat writing its cells) a change leaves the amounts alone; after it, the quantity counts.
        F.SW = True
        F.XGrid1.GridView1.SetRowCellValue(0, "a_mik", 3)
        Assert.Equal("3,187.00", F.L_Toplam.Text)
        F.SW = False
        F.XGrid1.GridView1.SetRowCellValue(0, "a_mik", 3)
        Assert.Equal(30.0, NULD(F.XGrid1, 0, "a_tutar"))
        Assert.Equal("3,207.00", F.L_Toplam.Text)
        F.Dispose()
    End Sub
End Class
