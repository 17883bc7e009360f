''' <summary>The rules of genel's shared functions, run against the database through the configured provider.</summary>
Public Class GenelTests
    Inherits Baslangic

    ''' <summary>
    ''' Writes one tbl_efirma row with the given series and counters, any of which may be Nothing.
    ''' It makes that row the current company through KUL.FIRMA, which the ID generators depend on.
    ''' </summary>
    Private Sub Firma_Hazirla(ByVal id As Integer, ByVal fatSeri As Object, ByVal fatNo As Object, ByVal arsivSeri As Object, ByVal arsivNo As Object)
        Yaz("DELETE FROM tbl_efirma WHERE a_id = @p0", id)
        Yaz("INSERT INTO tbl_efirma (a_id, a_fatseri, a_fatno, a_arsivseri, a_arsivno) VALUES (@p0, @p1, @p2, @p3, @p4)", id, fatSeri, fatNo, arsivSeri, arsivNo)
        KUL.FIRMA = id
    End Sub

    <Fact>
    Public Sub FaturaIDOlustur_sayaci_ilerletir_geri_alir_ve_sifirla_doldurur()
        ' Series ABC with counter 41 gives the series, the date's year and the counter plus one
        ' padded to nine digits: ABC + 2025 + 000000042.
        Firma_Hazirla(9101, "ABC", "41", "", Nothing)
        Assert.Equal("ABC2025000000042", FaturaIDOlustur("05.03.2025"))
        Assert.Equal(42, NULN(SQL_TABLO("SELECT a_fatno FROM tbl_efirma WHERE a_id = 9101"), 0, "a_fatno"))
        ' Stepping back saves the previous number, so the next call issues 42 again.
        Assert.Equal("ABC2025000000041", FaturaIDOlustur("05.03.2025", True))
        Assert.Equal("ABC2025000000042", FaturaIDOlustur("05.03.2025"))
    End Sub

    <Fact>
    Public Sub ArsivIDOlustur_bos_seride_GIB_alir_ve_sayaci_kendi_tutar()
        ' The archive series is empty and its counter null. ArsivIDOlustur uses GIB, counts its
        ' own counter from 1 and takes 2024 from the date. The invoice counter a_fatno keeps its
        ' 7.
        Firma_Hazirla(9102, "ABC", "7", "", Nothing)
        Assert.Equal("GIB2024000000001", ArsivIDOlustur("31.12.2024"))
        Assert.Equal("GIB2024000000002", ArsivIDOlustur("31.12.2024"))
        Assert.Equal("7", NULA(SQL_TABLO("SELECT a_fatno FROM tbl_efirma WHERE a_id = 9102"), 0, "a_fatno"))
    End Sub

    <Fact>
    Public Sub doviz_kuru_gunun_kurunu_onceki_gunu_ya_da_1_verir()
        ' Currency 9201 gets rates on the 3rd (30.5), the 4th (0) and the 5th (31.25); 9202 gets
        ' none.
        Yaz("DELETE FROM tbl_dovkur WHERE a_did IN (9201, 9202)")
        Yaz("INSERT INTO tbl_dovkur (a_tarih, a_did, a_spsatis) VALUES (@p0, 9201, 30.5)", New Date(2025, 3, 3))
        Yaz("INSERT INTO tbl_dovkur (a_tarih, a_did, a_spsatis) VALUES (@p0, 9201, 0)", New Date(2025, 3, 4))
        Yaz("INSERT INTO tbl_dovkur (a_tarih, a_did, a_spsatis) VALUES (@p0, 9201, 31.25)", New Date(2025, 3, 5))
        Assert.Equal(31.25, doviz_kuru(9201, "05.03.2025"))
        ' A zero rate counts as none: the latest earlier rate is used.
        Assert.Equal(30.5, doviz_kuru(9201, "04.03.2025"))
        ' With no rate on or before the day, the result is 1. The same holds for a currency with
        ' no rates at all.
        Assert.Equal(1.0, doviz_kuru(9201, "02.03.2025"))
        Assert.Equal(1.0, doviz_kuru(9202, "05.03.2025"))
    End Sub

    Private Sub Stok_Hazirla(ByVal id As Integer, ByVal kod As String)
        Yaz("DELETE FROM " & KUL.tfrm & "stok WHERE a_id = @p0", id)
        ' Movements are cleared too, because Hareket puts the stock id in a_id. An earlier run's
        ' rows would clash with the new ones.
        Yaz("DELETE FROM " & KUL.tper & "stkhdet WHERE a_stok_id = @p0", id)
        Yaz("INSERT INTO " & KUL.tfrm & "stok (a_id, a_kod, a_adi) VALUES (@p0, @p1, @p1)", id, kod)
    End Sub

    Private Sub Hareket(ByVal stok As Integer, ByVal sira As Integer, ByVal tur As Integer, ByVal gc As String, ByVal tarih As Date, ByVal mik As Double, ByVal brmfiy As Double, ByVal tutar As Double, ByVal kdvtut As Double)
        Yaz("INSERT INTO " & KUL.tper & "stkhdet (a_tur, a_id, a_sira, a_tarih, a_cari_id, a_stok_id, a_gc, a_mik, a_brmfiy, a_tutar, a_kdvtut) VALUES (@p0, @p1, @p2, @p3, 0, @p1, @p4, @p5, @p6, @p7, @p8)",
            tur, stok, sira, tarih, gc, mik, brmfiy, tutar, kdvtut)
    End Sub

    <Fact>
    Public Sub FIYAT_BUL_her_kural_turu()
        ' Card sale price in a currency, converted at that day's rate.
        Stok_Hazirla(9301, "TST-FB-KART")
        ' The card price is 10 in currency 9203, whose rate that day is 30. With the flag True the
        ' price becomes 10 x 30 = 300; with False it stays 10.
        Yaz("UPDATE " & KUL.tfrm & "stok SET a_sfiyat = 10, a_sfkurid = 9203 WHERE a_id = 9301")
        Yaz("DELETE FROM tbl_dovkur WHERE a_did = 9203")
        Yaz("INSERT INTO tbl_dovkur (a_tarih, a_did, a_spsatis) VALUES (@p0, 9203, 30)", New Date(2025, 3, 5))
        Assert.Equal(300.0, FIYAT_BUL("0", "TST-FB-KART", "", "05.03.2025", True))
        Assert.Equal(10.0, FIYAT_BUL("0", "TST-FB-KART", "", "05.03.2025", False))

        ' Latest purchase: the newest purchase-type line with a price; free lines and returns don't count.
        Stok_Hazirla(9302, "TST-FB-SON")
        Hareket(9302, 1, 10, "C", New Date(2025, 1, 10), 1, 8, 8, 0)
        Hareket(9302, 2, 11, "C", New Date(2025, 2, 10), 1, 9, 9, 0)
        Hareket(9302, 3, 10, "C", New Date(2025, 3, 1), 1, 0, 0, 0)
        Hareket(9302, 4, 17, "G", New Date(2025, 3, 2), 1, 50, 50, 0)
        ' Newest first, the type-17 incoming line at 50 and the zero-priced line are passed over.
        ' That leaves 9 from the type-11 line, ahead of the older type-10 price of 8.
        Assert.Equal(9.0, FIYAT_BUL("2", "TST-FB-SON", "", "05.03.2025", False))

        ' Unweighted average: unit prices 10 and 20 give 15 whatever the quantities.
        Stok_Hazirla(9303, "TST-FB-ORT")
        Hareket(9303, 1, 10, "C", New Date(2025, 1, 10), 1, 10, 10, 0)
        Hareket(9303, 2, 10, "C", New Date(2025, 1, 11), 100, 20, 2000, 0)
        Hareket(9303, 3, 10, "G", New Date(2025, 1, 12), 1, 90, 90, 0)
        ' Rule 6 averages the outgoing lines' unit prices: (10 + 20) / 2 = 15. Counting the
        ' incoming line at 90 would give 40.
        Assert.Equal(15.0, FIYAT_BUL("6", "TST-FB-ORT", "", "05.03.2025", False))

        ' Weighted average cost: net amounts over quantities of the types marked 1 in maxid.
        Stok_Hazirla(9304, "TST-FB-MAL")
        Yaz("DELETE FROM " & KUL.tper & "maxid WHERE a_id IN (97, 98)")
        Yaz("INSERT INTO " & KUL.tper & "maxid (a_id, a_deger) VALUES (98, 1)")
        Yaz("INSERT INTO " & KUL.tper & "maxid (a_id, a_deger) VALUES (97, -1)")
        Hareket(9304, 1, 98, "G", New Date(2025, 1, 10), 2, 118, 236, 36)
        Hareket(9304, 2, 98, "G", New Date(2025, 1, 11), 8, 88.5, 708, 108)
        Hareket(9304, 3, 97, "C", New Date(2025, 1, 12), 5, 500, 2500, 0)
        ' Net of VAT, the type-98 lines give 236 - 36 = 200 and 708 - 108 = 600. So (200 + 600) /
        ' (2 + 8) = 80, and the type-97 line marked -1 is ignored.
        Assert.Equal(80.0, FIYAT_BUL(22, "TST-FB-MAL", "", "05.03.2025", False))
        ' A stock with no movements gets 0 under this rule.
        Assert.Equal(0.0, FIYAT_BUL(22, "TST-FB-KART", "", "05.03.2025", False))

        ' VAT-excluded unit: the latest purchase's amount less its VAT, over its quantity.
        Stok_Hazirla(9305, "TST-FB-NET")
        Hareket(9305, 1, 10, "C", New Date(2025, 1, 10), 1, 50, 59, 9)
        Hareket(9305, 2, 10, "C", New Date(2025, 2, 10), 10, 118, 1180, 180)
        ' The February line is the latest: (1180 - 180) / 10 = 100. The January one would have
        ' given (59 - 9) / 1 = 50.
        Assert.Equal(100.0, FIYAT_BUL(12, "TST-FB-NET", "", "05.03.2025", False))
    End Sub

    <Fact>
    Public Sub Vade_Tahsil_TarihiBul_hafta_sonunu_pazartesiye_atar()
        Yaz("DELETE FROM " & KUL.tfrm & "banka WHERE a_id = 9401")
        Yaz("INSERT INTO " & KUL.tfrm & "banka (a_id, a_adi, a_hesgun) VALUES (9401, N'Test Bankası', 2)")
        Dim pazartesi As String = New Date(2025, 3, 10).ToShortDateString
        ' With a_hesgun 2, Thursday 6 March becomes Saturday 8 and Friday 7 becomes Sunday 9, and
        ' both move to Monday 10. Wednesday 5 becomes Friday 7 and stays.
        Assert.Equal(pazartesi, Vade_Tahsil_TarihiBul(9401, New Date(2025, 3, 6).ToShortDateString))
        Assert.Equal(pazartesi, Vade_Tahsil_TarihiBul(9401, New Date(2025, 3, 7).ToShortDateString))
        Assert.Equal(New Date(2025, 3, 7).ToShortDateString, Vade_Tahsil_TarihiBul(9401, New Date(2025, 3, 5).ToShortDateString))
    End Sub

    <Fact>
    Public Sub SQL_DB_Bilgi_sunucu_ve_veritabanini_verir()
        ' B_SQL is shared by every database call, so Finally restores it even when an assertion
        ' fails.
        Dim eski As String = B_SQL
        Try
            B_SQL = "Data Source=SRV1;Initial Catalog=JETDB;User ID=u;"
            ' The result is "SQL_DB:", the Data Source value, "@" and the Initial Catalog value,
            ' each read up to the next semicolon.
            Assert.Equal("SQL_DB:SRV1@JETDB", SQL_DB_Bilgi())
            ' A key with no ";" after it stays empty.
            B_SQL = "Data Source=SRV1;Initial Catalog=JETDB"
            Assert.Equal("SQL_DB:SRV1@", SQL_DB_Bilgi())
        Finally
            B_SQL = eski
        End Try
    End Sub

    <Fact>
    Public Sub TARIH_FILTE_OKU_taban_tarihi_kaydirir()
        ' KUL.KOD selects whose saved filters are read, and every row inserted here belongs to
        ' user 9501.
        KUL.KOD = 9501
        Yaz("DELETE FROM tbl_TarFil WHERE a_user = 9501")
        Yaz("INSERT INTO tbl_TarFil (a_id, a_projeadi, a_formadi, a_user, a_deger1, a_fonks1, a_sabit1, a_deger2, a_fonks2, a_sabit2) VALUES (9501, N'T-SET_ML', N'TestForm', 9501, N'02 Yılın Başı', N'+Gün', 10, N'04 Ayın Başı', N'-Ay', 1)")
        Yaz("INSERT INTO tbl_TarFil (a_id, a_projeadi, a_formadi, a_user, a_deger1, a_fonks1, a_sabit1) VALUES (9502, N'T-SET_ML', N'BosFonks', 9501, N'02 Yılın Başı', N'', 0)")
        Dim bugun As Date = Date.Today
        ' The first pair starts from the year's start and adds '+Gün' 10, giving 11 January. The
        ' second pair starts from the month's start and applies '-Ay' 1, giving the first of last
        ' month.
        Assert.Equal(New Date(bugun.Year, 1, 11).ToShortDateString, TARIH_FILTE_OKU(1, "TestForm"))
        Assert.Equal(New Date(bugun.Year, bugun.Month, 1).AddMonths(-1).ToShortDateString, TARIH_FILTE_OKU(2, "TestForm"))
        ' No offset keeps the base date; no saved row gives today.
        Assert.Equal("01.01." & bugun.Year, TARIH_FILTE_OKU(1, "BosFonks"))
        Assert.Equal(TTAR.TARIH, TARIH_FILTE_OKU(1, "KayitsizForm"))
    End Sub

    <Fact>
    Public Sub Okuyucular_bos_deger_ve_eksik_satirda_bos_ya_da_sifir_verir()
        Firma_Hazirla(9103, Nothing, Nothing, Nothing, Nothing)
        Dim dt As DataTable = SQL_TABLO("SELECT a_fatseri, a_fatno FROM tbl_efirma WHERE a_id = 9103", "T", False, False, False)
        ' Null columns read as an empty string or zero, whichever reader is used.
        Assert.Equal("", NULA(dt, 0, "a_fatseri"))
        Assert.Equal(0, NULN(dt, 0, "a_fatno"))
        Assert.Equal(0.0, NULD(dt, 0, "a_fatno"))
        Dim bos As DataTable = SQL_TABLO("SELECT a_fatseri FROM tbl_efirma WHERE a_id = -1")
        Assert.Equal(0, bos.Rows.Count)
        ' Row 0 of an empty table gives the same defaults instead of an error. VT_BILGI on a
        ' missing id gives an empty string.
        Assert.Equal("", NULA(bos, 0, "a_fatseri"))
        Assert.Equal(0, NULN(bos, 0, "a_fatseri"))
        Assert.Equal("", VT_BILGI("tbl_efirma", "a_id", "a_fatseri", -1))
    End Sub

    <Fact>
    Public Sub Basarisiz_komut_False_doner_ve_her_hatayi_yeni_isaretle_kaydeder()
        ' A failing statement returns False rather than throwing. X_SQL_HATASI keeps the error
        ' text, the statement and the connection string.
        Assert.False(SQL_KOS("UPDATE tablo_yok SET a = 1", False))
        Dim ilk As String = X_SQL_HATASI.Hata_SQL_Hata_SYNC
        Assert.NotEqual("", ilk)
        Assert.Equal("UPDATE tablo_yok SET a = 1", X_SQL_HATASI.Hata_SQL_Cumlesi)
        Assert.Equal(B_SQL, X_SQL_HATASI.Hata_SQL_Baglantisi)
        ' SQL_TABLO on a missing table returns an empty table, and the stored error text changes,
        ' so each failure leaves its own value.
        Assert.Equal(0, SQL_TABLO("SELECT a FROM tablo_yok").Rows.Count)
        Assert.NotEqual(ilk, X_SQL_HATASI.Hata_SQL_Hata_SYNC)
    End Sub
End Class
