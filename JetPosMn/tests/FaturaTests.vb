''' <summary>The helper library's business classes (invoice, vouchers, customer card) against the database,
''' checked through the queries the program's own screens run on what they save.</summary>
Public Class FaturaTests
    Inherits Baslangic

    ''' <summary>
    ''' CARI, STOK, SUBE and KASA share the value 9501. That number is also used literally below as
    ''' an invoice id and a bank id. PAKET is the package card and PAKET + 1 is its component.
    ''' </summary>
    Private Const CARI As Integer = 9501, STOK As Integer = 9501, PAKET As Integer = 9502, SUBE As Integer = 9501, KASA As Integer = 9501

    ''' <summary>
    ''' xUnit builds a new instance for every Fact, so this runs before each one. Every row is
    ''' deleted before it is inserted, so a run that stopped half-way leaves no duplicate keys. The
    ''' LIKE 'TST-IS-%' also removes the card the customer Fact adds under such a code, so its first
    ''' insert succeeds on a rerun.
    ''' </summary>
    Public Sub New()
        Yaz("DELETE FROM " & KUL.tfrm & "cari WHERE a_id = @p0 OR a_kod LIKE 'TST-IS-%'", CARI)
        Yaz("INSERT INTO " & KUL.tfrm & "cari (a_id, a_kod, a_adi, a_efat, a_efatkontrol) VALUES (@p0, 'TST-IS-1', N'Test Müşteri', 0, 2)", CARI)
        Yaz("DELETE FROM " & KUL.tfrm & "stok WHERE a_id IN (@p0, @p1, @p2)", STOK, PAKET, PAKET + 1)
        Yaz("INSERT INTO " & KUL.tfrm & "stok (a_id, a_kod, a_adi, a_birim, a_sakdvor) VALUES (@p0, 'TST-IS-S', N'Test Ürün', 'ADET', 18)", STOK)
        Yaz("INSERT INTO " & KUL.tfrm & "stok (a_id, a_kod, a_adi, a_birim, a_sakdvor) VALUES (@p0, 'TST-IS-P', N'Test Paket', 'ADET', 18)", PAKET)
        ' The component's line is given 8% VAT, unlike the 18% of the others. If that line leaked
        ' into the invoice totals, the 30.78 VAT figure would change.
        Yaz("INSERT INTO " & KUL.tfrm & "stok (a_id, a_kod, a_adi, a_birim, a_sakdvor) VALUES (@p0, 'TST-IS-B', N'Test Bileşen', 'ADET', 8)", PAKET + 1)
    End Sub

    ''' <summary>A line as Tahsilat's Onayla fills it.</summary>
    Private Function Satir(ByVal stok As Long, ByVal mik As Double, ByVal fiyat As Double, ByVal kdv As Double, ByVal isk As Double, ByVal gisk As Double) As X_Fatura.Veri_Detay
        ' Fatura_Fiyat gets the same value as the unit price, and the discounts go in as rates. A
        ' rate of 1 keeps every amount in local currency. Bloke carries the same 9 that Fatura
        ' puts on the header.
        Return New X_Fatura.Veri_Detay With {.Stok_Id = stok, .Satir_Islem_Birim_Miktari = mik, .Satir_Islem_Birim_Fiyati = fiyat, .Fatura_Fiyat = fiyat,
            .Satir_Kdv_Orani = kdv, .Satir_Iskonto_1_Oran = isk, .Satir_Genel_İskonto_Orani = gisk, .Satir_Islem_Birimi = "ADET",
            .Satir_Aciklamasi = "Test", .Satir_Doviz_Kuru = 1, .Satir_Durum_Tarihi = TTAR.TARIH, .Fatura_Cikti = "E", .Bloke = 9}
    End Function

    ''' <summary>
    ''' Only the header is built here; callers add lines with Fatura_Satir_Ekle, then call
    ''' Fatura_Ekle. Every date is today and the branch is SUBE, which is what Satislar filters on.
    ''' The header's Bloke = 9 is why Fatura_Sil refuses unless Her_Turlu_Sil is 1.
    ''' </summary>
    Private Function Fatura(ByVal tur As Long) As X_Fatura
        Dim F As New X_Fatura
        With F.Fatura_Baslik
            .Fatura_Turu = tur : .Acik_Kapali = "A" : .Cari_Id = CARI : .Cikti_Turu = "E" : .Doviz_Kuru = 1 : .Islem_Yeri = "FATURA"
            .Irsaliye_Tarihi = TTAR.TARIH : .Sube_Id = SUBE : .Tarihi = TTAR.TARIH : .Vade_Tarihi = TTAR.TARIH : .Bloke = 9 : .CUser = 1
        End With
        Return F
    End Function

    ''' <summary>Raporlar.vb's product sales query (today, this branch).</summary>
    Private Function Satislar() As DataTable
        ' The WHERE clause compares a_tarih and a_ctime, joined as text, against this day's first
        ' and last second, both ends inclusive. It matches only where the stored date text has the
        ' form TTAR.TR2UK gives.
        Dim bugun As String = TTAR.TR2UK(Date.Today.ToShortDateString)
        Dim sSQL As String = "SELECT  STK.a_id, STK.a_barkod, STK.a_kod, STK.a_adi, SUM(DET.a_mik) AS a_mik, SUM(DET.a_isktut) AS a_isk,"
        sSQL += "  SUM(DET.a_tutar) AS a_tutar, STK.a_grup1, STK.a_grup2, STK.a_grup3, STK.a_grup4"
        sSQL += " FROM "
        sSQL += " " & KUL.tper & "stkhmas AS MAS INNER JOIN"
        sSQL += " " & KUL.tper & "stkhdet AS DET ON MAS.a_tur = DET.a_tur AND MAS.a_id = DET.a_id INNER JOIN"
        sSQL += " " & KUL.tfrm & "stok AS STK ON DET.a_stok_id = STK.a_id"
        sSQL += " WHERE "
        ' Only types 10 and 70 are read. a_refsira IS NULL drops rows that point back to another
        ' line, like the component row the return Fact finds with a_refsira 1.
        sSQL += " (MAS.a_tur IN (10,70))  AND  DET.a_refsira IS NULL"
        sSQL += "  AND (MAS.a_tarih + ' ' + MAS.a_ctime BETWEEN '" & bugun & " 00:00:00' AND '" & bugun & " 23:59:59')  "
        sSQL += " AND MAS.a_sube_id=" & SUBE
        sSQL += " GROUP BY STK.a_id, STK.a_barkod, STK.a_kod, STK.a_adi, STK.a_grup1, STK.a_grup2, STK.a_grup3, STK.a_grup4"
        sSQL += " ORDER BY SUM(DET.a_mik) DESC "
        Return SQL_TABLO(sSQL, "T", False, False, False)
    End Function

    ''' <summary>Iade.vb's search of issued invoices by customer.</summary>
    Private Function Iade_Arama() As DataTable
        ' The inner joins need both an efaturalar row tied through a_tsettur/a_tsetid and the
        ' stkhmas head it names; status 201 is excluded. The head is absent before approval and
        ' after its cancellation. So the search stops finding the invoice once approval is
        ' cancelled, even while its efaturalar row remains.
        Dim SQL As String = "SELECT EFatura.a_uid, EFatura.a_bno, EFatura.a_tarih, Cari.a_adi, Cari.a_fgsm, EFatura.a_isktop, EFatura.a_kdvtop, EFatura.a_tuttop, Stkhmas.a_id
             FROM " & KUL.tfrm & "efaturalar AS EFatura INNER JOIN
             " & KUL.tper & "stkhmas AS Stkhmas ON EFatura.a_tsetid = Stkhmas.a_id AND EFatura.a_tsettur = Stkhmas.a_tur INNER JOIN
             " & KUL.tfrm & "cari AS Cari ON Stkhmas.a_cari_id = Cari.a_id 
             WHERE EFatura.a_tsettur=10  AND EFatura.a_durum<>201  "
        SQL &= " " & " AND Stkhmas.a_cari_id=" & CARI
        Return SQL_TABLO(SQL, "T")
    End Function

    ''' <summary>
    ''' The steps depend on the state each one leaves: save, approve, link an e-invoice record, read
    ''' back, reload into a fresh object, try to delete, cancel approval, then delete.
    ''' </summary>
    <Fact>
    Public Sub Fatura_kaydedilir_onaylanir_bulunur_onayi_iptal_edilir_ve_silinir()
        ' 2 x 118 with 18% VAT, 10% line and 5% general discount: 200 net of VAT, 180 after the line discount,
        ' 171 after the general one, 30.78 VAT, 201.78 in all, 29 discount without VAT. A package component
        ' linked to line 1 moves stock but stays out of the totals.
        Dim F As X_Fatura = Fatura(10)
        F.Fatura_Satir_Ekle(Satir(STOK, 2, 118, 18, 10, 5))
        Dim bilesen As X_Fatura.Veri_Detay = Satir(PAKET + 1, 3, 10, 8, 0, 0)
        bilesen.Satir_Bagli_Satir_Id = 1
        F.Fatura_Satir_Ekle(bilesen)
        ' Fatura_Ekle returns the new id, or 0 with the reason in Hata_text, as the error Fact
        ' shows. The same id is the movement head's a_id that the return search reports.
        Dim fid As Long = F.Fatura_Ekle
        Assert.True(fid > 0, F.Hata_text)
        Assert.Equal(2, F.Fatura_Baslik.Efatura)
        ' Saved but not approved: the movement the reports read is not there yet.
        Assert.Equal(0, Satislar.Select("a_id = " & STOK).Length)

        ' Approval writes the movement rows that the report and the return search read.
        Assert.True(F.Fatura_Onayla, F.Hata_text)
        ' The e-invoice record is inserted by hand with type 10 and this id. Its status 0 passes
        ' the search's a_durum <> 201, and the row is removed at the end.
        Yaz("INSERT INTO " & KUL.tfrm & "efaturalar (a_gc, a_uid, a_bno, a_tuttop, a_durum, a_tsettur, a_tsetid) VALUES ('C', 'TST-IS-UID', 'TST2025000000001', 201.78, 0, 10, @p0)", fid)
        Dim satis() As DataRow = Satislar.Select("a_id = " & STOK)
        Assert.Single(satis)
        Assert.Equal(2.0, CDbl(satis(0)("a_mik")))
        ' The report's amount is VAT-inclusive: 171 x 1.18 = 201.78. a_isk sums 20 from the 10%
        ' line discount and 9 from 5% of the remaining 180.
        Assert.Equal(201.78, CDbl(satis(0)("a_tutar")))
        Assert.Equal(29.0, CDbl(satis(0)("a_isk")))
        ' The component is absent from the report, although the count at the end of this block
        ' finds two outgoing stkhdet rows for the invoice.
        Assert.Equal(0, Satislar.Select("a_id = " & (PAKET + 1)).Length)
        Dim bulunan As DataTable = Iade_Arama()
        Assert.Equal(1, bulunan.Rows.Count)
        Assert.Equal(fid, NULN(bulunan, 0, "a_id"))
        Dim mas As DataTable = SQL_TABLO("SELECT a_tuttop, a_kdvtop FROM " & KUL.tper & "stkhmas WHERE a_tur = 10 AND a_id = " & fid)
        Assert.Equal(201.78, NULD(mas, 0, "a_tuttop"))
        Assert.Equal(30.78, NULD(mas, 0, "a_kdvtop"))
        ' Both lines are written as outgoing ('C') movements, tied to the invoice by a_fattur and
        ' a_fatid.
        Assert.Equal(2, SQL_TABLO("SELECT a_sira FROM " & KUL.tper & "stkhdet WHERE a_fattur = 10 AND a_fatid = " & fid & " AND a_gc = 'C'").Rows.Count)

        ' Found again, as Tahsilat's rollback does: an approved invoice is not deleted until its approval is cancelled.
        Dim G As New X_Fatura
        ' A fresh object loads the invoice from the database, so the rollback below works from
        ' stored data, not from F.
        Assert.True(G.Fatura_Bul(10, fid), G.Hata_text)
        Assert.Equal(CLng(CARI), G.Fatura_Baslik.Cari_Id)
        ' Her_Turlu_Sil = 1 lifts the Bloke block. The refusal that follows is lifted by
        ' cancelling approval alone, as the later successful delete with the same flag shows.
        G.Fatura_Baslik.Her_Turlu_Sil = 1
        Assert.False(G.Fatura_Sil())
        Assert.NotEqual("", G.Hata_text)
        Assert.True(G.Fatura_OnayIptal, G.Hata_text)
        Assert.Equal(0, Satislar.Select("a_id = " & STOK).Length)
        Assert.Equal(0, Iade_Arama.Rows.Count)
        Assert.True(G.Fatura_Sil(), G.Hata_text)
        Assert.False(G.Fatura_Bul(10, fid))
        ' The delete also clears the invoice's stkcdet rows, which are keyed by a_tur and a_id.
        Assert.Equal(0, SQL_TABLO("SELECT a_sira FROM " & KUL.tper & "stkcdet WHERE a_tur = 10 AND a_id = " & fid).Rows.Count)
        Yaz("DELETE FROM " & KUL.tfrm & "efaturalar WHERE a_uid = 'TST-IS-UID'")
    End Sub

    <Fact>
    Public Sub Fatura_hata_cevaplari()
        ' A table that is not there: nothing saved, id 0 and the reason.
        Dim F As X_Fatura = Fatura(10)
        F.Fatura_Satir_Ekle(Satir(STOK, 1, 10, 18, 0, 0))
        ' Every period table is named through KUL.tper, so a prefix with no tables makes the save
        ' hit missing tables. Finally restores the prefix even if Fatura_Ekle throws, since other
        ' Facts read the same KUL.
        Dim tper As String = KUL.tper
        KUL.tper = "tbl_yok_"
        Dim fid As Long
        Try
            fid = F.Fatura_Ekle
        Finally
            KUL.tper = tper
        End Try
        ' A failed save returns 0 with a reason, not an exception.
        Assert.Equal(0L, fid)
        Assert.NotEqual("", F.Hata_text)

        ' A type with no direction in maxid is not approved; a blocked one is deleted only with Her_Turlu_Sil.
        Yaz("DELETE FROM " & KUL.tper & "maxid WHERE a_id = 96")
        F = Fatura(96)
        F.Fatura_Satir_Ekle(Satir(STOK, 1, 10, 18, 0, 0))
        fid = F.Fatura_Ekle
        Assert.True(fid > 0, F.Hata_text)
        ' Approval fails and names maxid in its message. It writes no stkhmas head, so a refused
        ' approval leaves no partial movement.
        Assert.False(F.Fatura_Onayla)
        Assert.Contains("maxid", F.Hata_text)
        Assert.Equal(0, SQL_TABLO("SELECT a_id FROM " & KUL.tper & "stkhmas WHERE a_tur = 96 AND a_id = " & fid).Rows.Count)
        Assert.False(F.Fatura_OnayIptal)
        ' The refusal names Bloke, which Fatura sets on every header here. That is why each Fact
        ' sets Her_Turlu_Sil before its final delete.
        Assert.False(F.Fatura_Sil())
        Assert.Contains("Bloke", F.Hata_text)
        F.Fatura_Baslik.Her_Turlu_Sil = 1
        Assert.True(F.Fatura_Sil(), F.Hata_text)
        Assert.False(F.Fatura_Bul(96, fid))
        Assert.NotEqual("", F.Hata_text)
    End Sub

    <Fact>
    Public Sub Iade_faturasinda_paketin_eksik_bilesenleri_agactan_eklenir()
        ' Both tree tables are cleared first, so a rerun keeps one tree. That tree is a master of
        ' type 95 keyed by PAKET, plus one detail row of 3 components at 10 per package.
        Yaz("DELETE FROM " & KUL.tfrm & "01_uagacmas WHERE a_cari_id = @p0", PAKET)
        Yaz("DELETE FROM " & KUL.tfrm & "01_uagacdet WHERE a_tur = 95 AND a_id = @p0", PAKET)
        Yaz("INSERT INTO " & KUL.tfrm & "01_uagacmas (a_tur, a_id, a_cari_id) VALUES (95, @p0, @p0)", PAKET)
        Yaz("INSERT INTO " & KUL.tfrm & "01_uagacdet (a_tur, a_id, a_stok_id, a_mik, a_brmfiy) VALUES (95, @p0, @p1, 3, 10)", PAKET, PAKET + 1)
        ' A return of two packages (as Iade.vb posts it): approved, then its package checked.
        Dim F As X_Fatura = Fatura(12)
        F.Fatura_Satir_Ekle(Satir(PAKET, 2, 50, 18, 0, 0))
        Dim fid As Long = F.Fatura_Ekle
        Assert.True(F.Fatura_Onayla, F.Hata_text)
        ' This is called twice on purpose. The second call must find the component present and add
        ' nothing, so exactly two stkhdet rows are expected.
        F.Paket_Stk_Kontrol(12, fid, 1)
        F.Paket_Stk_Kontrol(12, fid, 1)
        Dim det As DataTable = SQL_TABLO("SELECT a_sira, a_stok_id, a_mik, a_refsira, a_gc FROM " & KUL.tper & "stkhdet WHERE a_fattur = 12 AND a_fatid = " & fid & " ORDER BY a_sira")
        Assert.Equal(2, det.Rows.Count)
        Assert.Equal(CLng(PAKET + 1), NULN(det, 1, "a_stok_id"))
        ' The added component's quantity is 6 = 2 packages x 3 per package from the tree. Its
        ' a_refsira of 1 points to the package line, and it is marked 'G' because a return brings
        ' stock in.
        Assert.Equal(6.0, NULD(det, 1, "a_mik"))
        Assert.Equal(1L, NULN(det, 1, "a_refsira"))
        Assert.Equal("G", NULA(det, 1, "a_gc"))
        Assert.Equal(2, SQL_TABLO("SELECT a_sira FROM " & KUL.tper & "stkcdet WHERE a_tur = 12 AND a_id = " & fid).Rows.Count)
        ' The total is the packages alone, 2 x 50 = 100; the component's 6 x 10 = 60 is not added.
        Assert.Equal(100.0, NULD(SQL_TABLO("SELECT a_tuttop FROM " & KUL.tper & "stkhmas WHERE a_tur = 12 AND a_id = " & fid), 0, "a_tuttop"))
        Assert.True(F.Fatura_OnayIptal, F.Hata_text)
        F.Fatura_Baslik.Her_Turlu_Sil = 1
        Assert.True(F.Fatura_Sil(), F.Hata_text)
    End Sub

    ''' <summary>Iade.vb's query of the payments closed against an invoice.</summary>
    Private Function Odemeler(ByVal ftur As Long, ByVal fid As Long) As DataTable
        ' faturakapat rows closing invoice ftur/fid are joined to nakitgc by type and id. ISNULL
        ' gives a cash voucher bank id 0. No invoice table is joined, so a closing row may name
        ' any invoice id.
        Dim myQuery_ As String = "SELECT NakitGC.a_kasa_id, ISNULL(NakitGC.a_banka_id, 0) AS a_banka_id, NakitGC.a_ref_id, 
                        NakitGC.a_did, NakitGC.a_dtut, NakitGC.a_dkur, NakitGC.a_sube_id, NakitGC.a_tur,Kapat.a_tutar, Kapat.a_etur, Kapat.a_cekimtaksit, 
                         Kapat.a_cekimturu

                       FROM " & KUL.tper & "faturakapat AS Kapat INNER JOIN
                        " & KUL.tper & "nakitgc AS NakitGC ON Kapat.a_etur = NakitGC.a_tur AND Kapat.a_eid = NakitGC.a_id
                        WHERE Kapat.a_ftur=" & ftur & "  AND  Kapat.a_fid = " & fid
        Return SQL_TABLO(myQuery_, "T", False, False, False)
    End Function

    <Fact>
    Public Sub Kasa_ve_kart_dekontu_kaydedilir_ve_silinir()
        ' Hand-made closings for invoice 9501 are cleared first, so the counts below start from
        ' zero on a rerun.
        Yaz("DELETE FROM " & KUL.tper & "faturakapat WHERE a_ftur = 10 AND a_fid = 9501")
        Dim DK As New XKasa_Dekontlari With {.V00_TurAdi = "Kasa Tahsilat Fişi", .V01_Cari_Id = CARI, .V01_Kasa_Id = KASA, .V04_RefId = CARI,
            .V05_Tarihi = TTAR.TARIH, .V05_VadeTarihi = TTAR.TARIH, .V06_Aciklama = "Test", .V07_Tutar = 100, .V08_IslemYeri = "KASA",
            .V12_Dovkur = 1, .V13_Dovtut = 100, .V15_SubeId = SUBE, .V20_CUser = 1}
        Dim kid As Long = DK.Dekont_Ekle(29)
        Assert.True(kid > 0, DK.Hata_text)
        ' Linked to an invoice as Tahsilat's Onayla does, the refund query of Iade reads it back as a cash payment.
        Yaz("INSERT INTO " & KUL.tper & "faturakapat (a_ftur, a_fid, a_sira, a_etur, a_eid, a_tutar) VALUES (10, 9501, 1, 29, @p0, 100)", kid)
        Dim od As DataTable = Odemeler(10, 9501)
        Assert.Equal(1, od.Rows.Count)
        Assert.Equal(CLng(KASA), NULN(od, 0, "a_kasa_id"))
        Assert.Equal(0L, NULN(od, 0, "a_banka_id"))
        ' a_ref_id carries V04_RefId, set to CARI, and the cash receipt is stored as incoming
        ' ('G').
        Assert.Equal(CLng(CARI), NULN(od, 0, "a_ref_id"))
        Assert.Equal("G", NULA(SQL_TABLO("SELECT a_gc FROM " & KUL.tper & "nakitgc WHERE a_tur = 29 AND a_id = " & kid), 0, "a_gc"))
        Assert.True(DK.Dekont_Sil(29, kid), DK.Hata_text)
        ' Deleting the voucher empties the result, because the inner join needs its nakitgc row.
        ' The faturakapat link survives and is deleted next.
        Assert.Equal(0, Odemeler(10, 9501).Rows.Count)
        Yaz("DELETE FROM " & KUL.tper & "faturakapat WHERE a_ftur = 10 AND a_fid = 9501")

        ' A card receipt: the returned id is the account voucher (23) its type-65 row points to with a_kkt_mas;
        ' Tahsilat's rollback removes both by that id.
        Dim BK As New XBanka_Dekontlari With {.V01_Cari_Id = CARI, .V01_Banka_Id = 9501, .V04_RefId = CARI, .V05_TahsilTarihi = TTAR.TARIH,
            .V05_Tarihi = TTAR.TARIH, .V05_VadeTarihi = TTAR.TARIH, .V07_Tutar = 250, .V08_IslemYeri = "BANKA", .V12_Dovkur = 1,
            .V13_Dovtut = 250, .V15_SubeId = SUBE, .V16_Cekim_Turu = "Taksit", .V17_Cekim_Taksit = 3, .V18_Bloke = 1, .v26_CUser = 1}
        Dim mid As Long = BK.Dekont_Ekle(65)
        Assert.True(mid > 0, BK.Hata_text)
        ' The type-65 row is found by a_kkt_mas, holding the id Dekont_Ekle returned, not by its
        ' own id.
        Dim kk As DataTable = SQL_TABLO("Select a_tur, a_id, a_mebla FROM " & KUL.tper & "nakitgc WHERE a_tur=65 And a_kkt_mas=" & mid & "", "T", False, False, False)
        Assert.Equal(1, kk.Rows.Count)
        Assert.Equal(250.0, NULD(kk, 0, "a_mebla"))
        Dim BD As New XBanka_Dekontlari
        Assert.True(BD.Dekont_Bul(65, NULN(kk, 0, "a_id")), BD.Hata_text)
        Assert.Equal("Taksit", BD.V16_Cekim_Turu)
        Assert.Equal(3, BD.V17_Cekim_Taksit)
        Dim CD As New XCari.XCari_Hesap_Dekontlari
        ' The account voucher is deleted with type 23 and mid. The type-65 row is then removed by
        ' a_kkt_mas in plain SQL, and the check after covers both.
        Assert.True(CD.Dekont_Sil(23, mid), CD.Hata_text)
        SQL_KOS("DELETE  FROM " & KUL.tper & "nakitgc  WHERE a_tur= 65 AND a_kkt_mas=" & mid & "")
        Assert.Equal(0, SQL_TABLO("SELECT a_id FROM " & KUL.tper & "nakitgc WHERE (a_tur = 23 AND a_id = " & mid & ") OR a_kkt_mas = " & mid).Rows.Count)

        ' A payment from the bank (a return) is a single voucher, found and deleted by its own id.
        Dim BO As New XBanka_Dekontlari With {.V01_Cari_Id = CARI, .V01_Banka_Id = 9501, .V05_Tarihi = TTAR.TARIH, .V07_Tutar = 40, .V13_Dovtut = 40}
        ' A type-74 payment saves with only customer, bank, date and amounts set. Its returned id
        ' is its own, unlike the card receipt's.
        Dim oid As Long = BO.Dekont_Ekle(74)
        Assert.True(oid > 0, BO.Hata_text)
        Assert.True(BD.Dekont_Bul(74, oid), BD.Hata_text)
        Assert.Equal(40.0, BD.V07_Tutar)
        Assert.True(BD.Dekont_Sil(74, oid), BD.Hata_text)
        Assert.False(BD.Dekont_Bul(74, oid))
        Assert.NotEqual("", BD.Hata_text)
    End Sub

    <Fact>
    Public Sub Dekont_kaydedilemezse_0_ve_neden_doner()
        ' With the prefix swapped, both voucher classes hit missing tables and return 0 with a
        ' reason. Finally restores the prefix for the other Facts.
        Dim tper As String = KUL.tper
        KUL.tper = "tbl_yok_"
        Try
            Dim DK As New XKasa_Dekontlari With {.V07_Tutar = 1}
            Assert.Equal(0L, DK.Dekont_Ekle(29))
            Assert.NotEqual("", DK.Hata_text)
            Dim BK As New XBanka_Dekontlari With {.V07_Tutar = 1}
            Assert.Equal(0L, BK.Dekont_Ekle(65))
            Assert.NotEqual("", BK.Hata_text)
        Finally
            KUL.tper = tper
        End Try
    End Sub

    <Fact>
    Public Sub Cari_kart_eklenir_bulunur_ve_guncellenir()
        ' As Musteri.vb saves a new customer.
        Dim CRT As New XCari.Cari_Kartlar With {.Cari_Hesap_Kodu = "TST-IS-2", .Cari_Hesap_Adi = "Ali Veli", .Fatura_Adresi_Eposta = "ali@ornek.com",
            .Fatura_Adresi_Gsm = "5550000000", .Fatura_Adres_Ulke_Id = 217, .Fatura_Adresi_Sehir = "ANKARA", .Fatura_Adres_1Satiri = "Adres",
            .EFatura = 2, .EFaturaKontrol = 2, .EFaturaUlke = 217, .Kimlik_TC_Kimlik_Nosu = "10000000146"}
        ' Kayit_Ekle returns the new id. A second call with the same code returns 0, and the
        ' message names the code.
        Dim id As Long = CRT.Kayit_Ekle(False, True)
        Assert.True(id > 0, CRT.Hata_text)
        ' The same code again is refused.
        Assert.Equal(0L, CRT.Kayit_Ekle(False, True))
        Assert.Contains("TST-IS-2", CRT.Hata_text)

        Dim Cari As New XCari.Cari_Kartlar
        Assert.True(Cari.Kayit_Bul_ID(id), Cari.Hata_text)
        Assert.Equal("Ali Veli", Cari.Cari_Hesap_Adi)
        Assert.Equal("10000000146", Cari.Kimlik_TC_Kimlik_Nosu)
        Assert.Equal("ANKARA", Cari.Fatura_Adresi_Sehir)
        ' Musteri.vb's search by name lists it.
        Dim Sorgu As String = "SELECT a_id, a_kod, a_adi,"
        Sorgu += " a_bakiye , a_bakiyetur"
        Sorgu += " FROM " & KUL.tfrm & "cari"
        ' Only cards with a_efatkontrol 1 or 2 are listed. The card was saved with EFaturaKontrol
        ' 2, which is why it appears.
        Sorgu += " WHERE a_efatkontrol IN(1,2) "
        Sorgu += " And (a_adi Like N'" & "Ali V" & "%')"
        Assert.Single(SQL_TABLO(Sorgu, "C", False, False, False).Select("a_id = " & id))

        Cari.Cari_Hesap_Adi = "Ali Veli Yılmaz"
        ' Emptying the identity number checks that an update stores the cleared field rather than
        ' keeping the old value.
        Cari.Kimlik_TC_Kimlik_Nosu = ""
        Cari.Vergi_Numarasi = "1234567890"
        Assert.True(Cari.Kayit_Guncelle(id), Cari.Hata_text)
        Dim Yeni As New XCari.Cari_Kartlar
        Assert.True(Yeni.Kayit_Bul_ID(id))
        Assert.Equal("Ali Veli Yılmaz", Yeni.Cari_Hesap_Adi)
        Assert.Equal("1234567890", Yeni.Vergi_Numarasi)
        Assert.Equal("", Yeni.Kimlik_TC_Kimlik_Nosu)

        ' An id with no card fails both the update and the lookup, each leaving a reason.
        Assert.False(Yeni.Kayit_Guncelle(999999))
        Assert.NotEqual("", Yeni.Hata_text)
        Assert.False(Yeni.Kayit_Bul_ID(999999))
        Assert.NotEqual("", Yeni.Hata_text)
    End Sub
End Class
