''' <summary>The program's start (Baslat) and the sales screen, against the sample company in the stand-in database.</summary>
Public Class SatisTests
    Inherits Baslangic

    <Fact>
    Public Sub Baslat_ayarlari_firmayi_kullaniciyi_ve_lisansi_yukler()
        Baslat()
        Assert.True(SQL_TH.IsAlive)
        ' The SQL error logger would empty the error record other tests read.
        SQL_TH.Abort()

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
        ' Dates as dd.MM.yyyy, numbers with "." for the SQL text.
        Assert.Equal(Date.Today.ToString("dd.MM.yyyy"), TTAR.TARIH())
        Assert.Equal("1.5", CStr(1.5))
    End Sub

    <Fact>
    Public Sub Satis_koddan_ve_barkoddan_satir_ekler_yanlis_kodu_reddeder_ve_toplami_tutar()
        ' Stock 3 gets a product tree of its own: it is sold as a package.
        Yaz("DELETE FROM " & KUL.tfrm & "01_uagacmas WHERE a_tur = 99")
        Yaz("INSERT INTO " & KUL.tfrm & "01_uagacmas (a_tur, a_id, a_cari_id) VALUES (99, 1, 3)")
        Using S As Satis = Satis_Hazirla(1, "STK001", "8690000000042", "STK003"), y As New MkutuYanit("Tamam")
            Yaz("DELETE FROM " & KUL.tfrm & "01_uagacmas WHERE a_tur = 99")
            Assert.Equal(3, S.XGrid1.RowCount)
            Assert.Equal({0L, 0L, 1L}, {NULN(S.XGrid1, 0, "a_paket"), NULN(S.XGrid1, 1, "a_paket"), NULN(S.XGrid1, 2, "a_paket")})
            Assert.Equal("Kahve Makinesi", NULA(S.XGrid1, 1, "a_adi"))
            Assert.Equal("ADET", NULA(S.XGrid1, 1, "a_birim"))
            Assert.Equal(18.0, NULD(S.XGrid1, 1, "a_kdvoran"))
            ' The card's sale price is 90 EUR, taken in TL at the sample rate of 35.30.
            Assert.Equal(3177.0, NULD(S.XGrid1, 1, "a_fiyat"))
            Assert.Equal("3,252.00", S.L_Toplam.Text)

            S.TextBox1.Text = "YOK-1"
            Bas(S.TextBox1, Keys.Enter)
            Assert.Equal({"YOK-1 Kodlu veya Barkodlu Stok Bulunamadı"}, y.Mesajlar)
            Assert.Equal(3, S.XGrid1.RowCount)

            ' While SW is up (Tahsilat writing its cells) a change leaves the amounts alone; after it, the quantity counts.
            S.SW = True
            S.XGrid1.GridView1.SetRowCellValue(0, "a_mik", 3)
            Assert.Equal("3,252.00", S.L_Toplam.Text)
            S.SW = False
            S.XGrid1.GridView1.SetRowCellValue(0, "a_mik", 3)
            Assert.Equal(30.0, NULD(S.XGrid1, 0, "a_tutar"))
            Assert.Equal("3,272.00", S.L_Toplam.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Demo_kullanimda_satis_yirmi_faturaya_kadar_acik_sonra_kapali()
        Yaz("DELETE FROM " & KUL.tper & "stkcmas WHERE a_tur = 99")
        demo_mod = True
        Dim n As Integer = Sayi("SELECT COUNT(a_id) FROM " & KUL.tper & "stkcmas")
        Assert.Equal(n > 20, demo("SATIS"))
        For i As Integer = n To 20
            Yaz("INSERT INTO " & KUL.tper & "stkcmas (a_tur, a_id) VALUES (99, @p0)", i)
        Next
        Assert.True(demo("SATIS"))
        Yaz("DELETE FROM " & KUL.tper & "stkcmas WHERE a_tur = 99")
        ' A licensed terminal is never stopped.
        demo_mod = False
        Assert.False(demo("SATIS"))
    End Sub
End Class
