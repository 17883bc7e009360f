Imports System.Xml.Linq
Imports <xmlns:cac="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2">
Imports <xmlns:cbc="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2">

''' <summary>e-archive and e-invoice documents: X_EFatura's UBL, sending through IzibizEFatura to the izibiz stand-in
''' (started by the test run), the record in efaturalar and the viewer's HTML.</summary>
Public Class EFaturaTests
    Inherits Baslangic

    ''' <summary>
    ''' A fresh number from 100000 to 999998 for each sale or stock movement, so that a run's
    ''' records can be told apart from those that earlier runs left in the same tables.
    ''' </summary>
    Private Shared ReadOnly Sira As New Random()

    ''' <summary>A sale filled the way Xml_Hazirla fills it: 10 x 10.00 at 8% VAT and 2 x 65.00 less 10.00 discount
    ''' at 18% VAT (total 249.60, VAT 29.60), for the sample company's customer 1 (T.C. number) or 2 (e-invoice user).</summary>
    Private Shared Function Satis(ByVal cari As Integer, Optional ByVal sifre As String = Nothing) As X_EFatura
        ' The invoice is filled from the sample company's integration settings and the customer's
        ' card, so the sent document carries the same credentials and parties as a sale from the
        ' program.
        Dim FT As New X_EFatura
        ' The company row and its e-invoice settings are joined on the same id, and only row 0 of
        ' the result is read below.
        Dim firma = SQL_TABLO("SELECT f.a_fvn, f.a_adi, e.a_entegrefirma, e.a_entegrekul, e.a_entegresifre, e.a_sfatyol FROM tbl_firma f" &
                              " INNER JOIN tbl_efirma e ON f.a_id = e.a_id WHERE f.a_id = " & KUL.FIRMA)
        Dim musteri = SQL_TABLO("SELECT a_adi, a_vn, a_tckimlik, a_eemail, a_eadres, a_esehir FROM " & KUL.tfrm & "cari WHERE a_id = " & cari)
        With FT.Fatura_Baslik
            .Entegrasyon_FirmaID = NULN(firma, 0, "a_entegrefirma")
            .Entegrasyon_KullaniciAdi = NULA(firma, 0, "a_entegrekul")
            ' With no password given, the stored one is used; a different one lets a test see the
            ' service turn the login down.
            .Entegrasyon_Sifre = If(sifre, NULA(firma, 0, "a_entegresifre"))
            ' The document name and ".xml" are appended straight to this folder path, so the
            ' folder value has to end in a separator.
            .Entegrasyon_XmlYol = NULA(firma, 0, "a_sfatyol")
            ' Fatura_XML_Olustur returns this identifier as the document's file name when it
            ' succeeds.
            .Fatura_ETTN = Guid.NewGuid.ToString()
            ' The issue date and time are fixed, so that the UBL's IssueDate can be checked
            ' exactly.
            .Fatura_Tarihi = "05.03.2025"
            .Fatura_Saati = "10:15:00"
            ' Type 10 is the value that Kayit_Bul searches for and that the viewer is given as
            ' FATTUR.
            .Fatura_TSET_Turu = 10
            .Fatura_TSET_ID = Sira.Next(100000, 999999)
            .Fatura_Dovizi = "TRY"
            .Fatura_DovizKuru = 1
            ' The totals follow from the two lines. The net amounts are 100 + 120 = 220. Adding
            ' back the 10.00 discount gives 230. VAT is 8 + 21.6 = 29.6, and 220 + 29.6 = 249.6 is
            ' to be paid.
            .Fat_IskToplamTutar = 10
            .Fatura_KdvToplamTutar = 29.6
            .Fatura_GenelTutar = 249.6
            .Fatura_GenelTutarTefikatli = 249.6
            .Fatura_ToplamTutar = 230
            .Fatura_AraToplamTutar = 220
            .Fatura_Notu = "Yanlız: İkiYüzKırkDokuz TL Altmış Kr"
            .Satici_VergiNo = NULA(firma, 0, "a_fvn")
            .Satici_Adi = NULA(firma, 0, "a_adi")
            .Musteri_Adi = NULA(musteri, 0, "a_adi")
            .Musteri_TCKN = NULA(musteri, 0, "a_tckimlik")
            .Musteri_VergiNo = NULA(musteri, 0, "a_vn")
            .Musteri_Eposta = NULA(musteri, 0, "a_eemail")
            .Musteri_Adres = NULA(musteri, 0, "a_eadres")
            .Musteri_Sehir = NULA(musteri, 0, "a_esehir")
        End With
        ' 10 x 10.00 with no discount is 100 net. At 8% that adds 8 VAT, for 108 in all.
        Satir_Ekle(FT, 1, "STK001", "Ekmek", 10, 10, 0, 8, 8, 100, 108)
        ' 2 x 65.00 is 130. Less the 10 discount that leaves 120 net, and 18% VAT of 21.6 brings
        ' it to 141.6. The UBL check expects 65 as the line's price.
        Satir_Ekle(FT, 2, "STK003", "Bulaşık Deterjanı", 2, 65, 10, 18, 21.6, 120, 141.6)
        ' One VAT row per rate, holding rate, VAT and net in that order. The UBL subtotals are
        ' checked in the order they are added here.
        For Each k In {({8.0, 8.0, 100.0}), ({18.0, 21.6, 120.0})}
            FT.Kdv_Satirlari.Add(New X_EFatura.Veri_KdvBilgisi With {.Kdv_Adlari = "KDV ", .Kdv_VergiKodlari = "0015", .Kdv_Oranlari = k(0), .Kdv_Tutarlari = k(1), .Kdvsiz_Tutarlari = k(2)})
        Next
        Return FT
    End Function

    Private Shared Sub Satir_Ekle(FT As X_EFatura, sira As Integer, kod As String, ad As String, miktar As Double, fiyat As Double, isk As Double, oran As Double, kdv As Double, kdvsiz As Double, toplam As Double)
        FT.Fatura_Satirlari.Add(New X_EFatura.Veri_MalHizmet With {.Fatura_KalemSiraNo = sira, .Fatura_KalemKod = kod, .Fatura_KalemAdi = ad, .Fatura_KalemBirimKod = "C62",
            .Fatura_KalemMiktar = miktar, .Fatura_KalemIskontoluBirimFiyat = fiyat, .Fatura_KalemIskTutar = isk, .Fatura_KalemKdvOran = oran, .Fatura_KalemKdvTutar = kdv,
            .Fatura_KalemKdvsizTutar = kdvsiz, .Fatura_KalemToplam = toplam, .Fatura_KalemAraTutar = kdvsiz + isk, .Fatura_KalemIskOran = isk / (kdvsiz + isk)})
        FT.MalHizmetKdv_Satirlari_Ekle(New X_EFatura.Veri_MalHizmetKdvBilgisi With {.Kdv_Adlari = "KDV", .Kdv_VergiKodlari = "0015", .Kdv_StokIDSira = sira - 1,
            .Kdv_Oranlari = oran, .Kdv_Tutarlari = kdv, .Kdvsiz_Tutarlari = kdvsiz})
    End Sub

    ''' <summary>
    ''' A document is found by the sale it came from (type 10 and its random id), because the ETTN
    ''' only becomes known once the document is built.
    ''' </summary>
    Private Shared Function Kayit_Bul(ByVal FT As X_EFatura) As DataTable
        Return SQL_TABLO("SELECT a_gc, a_tur, a_uid, a_bno, a_tuttop, a_kdvtop, a_durum, a_dosya FROM " & KUL.tfrm & "efaturalar WHERE a_tsettur = 10 AND a_tsetid = " & FT.Fatura_Baslik.Fatura_TSET_ID)
    End Function

    ''' <summary>
    ''' Customer 1 is identified by a T.C. number, so the document is built under the e-archive
    ''' profile.
    ''' </summary>
    <Fact>
    Public Sub Iki_satir_iki_KDV_oranli_faturanin_UBL_belgesi()
        Dim FT = Satis(1)
        Dim cevap As String = ""
        ' The answer text comes back through cevap. The returned name is empty when the document
        ' is turned down.
        Dim ad = FT.Fatura_XML_Olustur(1, "E-ARŞİV", cevap, "", "")
        Assert.Equal(FT.Fatura_Baslik.Fatura_ETTN, ad)
        Dim ubl = XDocument.Load(FT.Fatura_Baslik.Entegrasyon_XmlYol & ad & ".xml").Root
        Assert.Equal("EARSIVFATURA", ubl.<cbc:ProfileID>.Value)
        Assert.Equal("2025-03-05", ubl.<cbc:IssueDate>.Value)
        ' The descendant axis finds an ID anywhere under the customer party; only the one marked
        ' TCKN is taken.
        Assert.Equal("10000000146", ubl.<cac:AccountingCustomerParty>...<cbc:ID>.Where(Function(e) e.@schemeID = "TCKN").Single().Value)
        Dim vergi = ubl.<cac:TaxTotal>.Single()
        Assert.Equal("29.60", vergi.<cbc:TaxAmount>.Value)
        ' Each subtotal is read as "percent|taxable|tax", so the comparison also checks the order
        ' of the rates.
        Assert.Equal({"8|100.00|8.00", "18|120.00|21.60"}, vergi.<cac:TaxSubtotal>.Select(Function(t) t.<cbc:Percent>.Value & "|" & t.<cbc:TaxableAmount>.Value & "|" & t.<cbc:TaxAmount>.Value).ToArray())
        Dim toplam = ubl.<cac:LegalMonetaryTotal>.Single()
        ' Elements() reads the children in document order, so both their values and their order
        ' are checked. 230 and 220 are the two subtotals, 10.00 is the discount and 249.60 appears
        ' twice.
        Assert.Equal({"230.00", "220.00", "249.60", "10.00", "249.60"}, toplam.Elements().Select(Function(e) e.Value).ToArray())
        Dim satirlar = ubl.<cac:InvoiceLine>.ToList()
        Assert.Equal(2, satirlar.Count)
        Assert.Equal("2", ubl.<cbc:LineCountNumeric>.Value)
        ' Only the second line has a discount, so its AllowanceCharge carries the 10.00.
        Assert.Equal({"120.00", "10.00", "21.60", "18", "65"}, {satirlar(1).<cbc:LineExtensionAmount>.Value, satirlar(1).<cac:AllowanceCharge>.<cbc:Amount>.Value,
                     satirlar(1).<cac:TaxTotal>.<cbc:TaxAmount>.Value, satirlar(1)...<cbc:Percent>.Value, satirlar(1).<cac:Price>.<cbc:PriceAmount>.Value})
        ' A line without a discount gets no AllowanceCharge element at all.
        Assert.Empty(satirlar(0).<cac:AllowanceCharge>)
    End Sub

    <Fact>
    Public Sub EArsiv_faturasi_numara_alir_gonderilir_kaydedilir_ve_iptal_edilir()
        ' The archive counter is read before sending. The new number takes the next value padded
        ' to nine digits, so a counter of 41 gives JPA2025000000042.
        Dim sayac = NULN(SQL_TABLO("SELECT a_arsivno FROM tbl_efirma WHERE a_id = " & KUL.FIRMA), 0, "a_arsivno")
        Dim FT = Satis(1)
        Dim cevap As String = ""
        Dim ad = FT.Fatura_XML_Olustur(1, "E-ARŞİV", cevap, "", "")
        Assert.Equal("Yükleme Başarılı", cevap)
        Assert.Equal("JPA2025" & (sayac + 1).ToString("000000000"), FT.Fatura_Baslik.Fatura_BelgeNo)
        Dim kayit = Kayit_Bul(FT)
        Assert.Equal(1, kayit.Rows.Count)
        ' An e-archive record is stored as type "2"; the e-invoice test below expects "1".
        Assert.Equal({"C", "2", ad, FT.Fatura_Baslik.Fatura_BelgeNo, "249.6"}, {NULA(kayit, 0, "a_gc"), NULA(kayit, 0, "a_tur"), NULA(kayit, 0, "a_uid"), NULA(kayit, 0, "a_bno"), CStr(NULD(kayit, 0, "a_tuttop"))})
        ' The record keeps the exact bytes of the file written to the XML folder.
        Assert.Equal(IO.File.ReadAllBytes(FT.Fatura_Baslik.Entegrasyon_XmlYol & ad & ".xml"), kayit.Rows(0)("a_dosya"))

        ' The stand-in keeps the document; Iade's cancel turns it to 201, and a second cancel is told so.
        Dim IZ As New IzibizEFatura
        ' These are the credentials that the test run's service answers to.
        IZ.login("jetpos", "jetpos")
        ' The first element of the status is the code: 100 after upload, 201 once cancelled.
        Assert.Equal("100", IZ.getEarchiveStatus(ad)(0))
        Dim hata As String = ""
        Assert.True(IZ.EarchiveCancel(ad, 249.6D, hata))
        Assert.Equal("", hata)
        Assert.Equal("201", IZ.getEarchiveStatus(ad)(0))
        ' A second cancel still returns True, but the current status comes back through hata.
        Assert.True(IZ.EarchiveCancel(ad, 249.6D, hata))
        Assert.Equal("201", hata)
        IZ.logout()
    End Sub

    <Fact>
    Public Sub EFatura_kullanicisina_EFatura_olarak_gonderilir_ve_kaydedilir()
        Dim IZ As New IzibizEFatura
        IZ.login("jetpos", "jetpos")
        ' Only the tax number registered with the service counts as an e-invoice user; customer
        ' 1's T.C. number does not.
        Assert.True(IZ.CheckUserByIdentifier("9876543210"))
        Assert.False(IZ.CheckUserByIdentifier("10000000146"))
        IZ.logout()

        Dim FT = Satis(2)
        Dim cevap As String = ""
        Dim ad = FT.Fatura_XML_Olustur(1, "E-FATURA", cevap, "", "")
        Assert.Equal(FT.Fatura_Baslik.Fatura_ETTN, ad)
        ' E-invoice numbers take the JPF prefix where e-archive numbers take JPA.
        Assert.StartsWith("JPF2025", FT.Fatura_Baslik.Fatura_BelgeNo)
        Assert.Equal("TEMELFATURA", XDocument.Load(FT.Fatura_Baslik.Entegrasyon_XmlYol & ad & ".xml").Root.<cbc:ProfileID>.Value)
        Assert.Equal("1", NULA(Kayit_Bul(FT), 0, "a_tur"))
        IZ.login("jetpos", "jetpos")
        Assert.Equal("SUCCEED", IZ.getInvoiceStatus(ad))
        IZ.logout()
    End Sub

    <Fact>
    Public Sub Reddedilen_giris_ve_EFatura_kullanicisi_olmayan_alici_bos_doner()
        ' A rejected login returns an empty name, puts the service's message in cevap and records
        ' nothing.
        Dim FT = Satis(1, "yanlis")
        Dim cevap As String = ""
        Assert.Equal("", FT.Fatura_XML_Olustur(1, "E-ARŞİV", cevap, "", ""))
        Assert.Contains("şifre hatalı", cevap)
        Assert.Equal(0, Kayit_Bul(FT).Rows.Count)

        FT = Satis(1)
        ' The receiver is checked before the document is recorded. The message names the
        ' identifier that was refused, and it replaces the earlier cevap.
        Assert.Equal("", FT.Fatura_XML_Olustur(1, "E-FATURA", cevap, "", ""))
        Assert.Equal("10000000146 e-Fatura kullanıcısı değil", cevap)
        Assert.Equal(0, Kayit_Bul(FT).Rows.Count)
    End Sub
    <Fact>
    Public Sub EFaturaGoster_kayitli_belgeyi_HTML_olarak_gosterir()
        Dim FT = Satis(1)
        Dim cevap As String = ""
        Dim ad = FT.Fatura_XML_Olustur(1, "E-ARŞİV", cevap, "", "")
        ' Without the file in the XML folder the viewer takes the document recorded with the sale (efatura_dokuman_getir).
        IO.File.Delete(FT.Fatura_Baslik.Entegrasyon_XmlYol & ad & ".xml")
        ' The viewer writes the HTML and ubl.css into tempPath, so the folder must exist first.
        IO.Directory.CreateDirectory(tempPath)
        ' A warning box (MKUTU) would wait for an answer; it is closed so that the test fails instead of waiting.
        Using Bekci As New Windows.Forms.Timer With {.Interval = 2000, .Enabled = True},
              F As New EFaturaGoster With {.MyUrl = ad, .FATID = FT.Fatura_Baslik.Fatura_TSET_ID, .FATTUR = 10, .MyTur = "C", .FATURATUR = "E-ARŞİV"}
            ' Every two seconds any open form named MKUTU is closed.
            AddHandler Bekci.Tick, Sub() Application.OpenForms.OfType(Of Form).Where(Function(k) k.Name = "MKUTU").ToList().ForEach(Sub(k) k.Close())
            F.Show()
        End Using
        ' The HTML is read only after the form is disposed, so it has to be written while Show
        ' runs.
        Dim html = IO.File.ReadAllText(tempPath & "\" & ad & ".html")
        For Each metin In {"e-Arşiv Fatura", "Örnek Mağazacılık Ltd. Şti.", "Ahmet Yılmaz", FT.Fatura_Baslik.Fatura_BelgeNo, "Ekmek", "Bulaşık Deterjanı", "21.60", "249.60"}
            Assert.Contains(metin, html)
        Next
        Assert.True(IO.File.Exists(tempPath & "/ubl.css"))

        ' A document with its own stylesheet attached, and a PDF attached after it: the stylesheet draws it.
        Dim xslt As String = "<xsl:stylesheet version=""1.0"" xmlns:xsl=""http://www.w3.org/1999/XSL/Transform""><xsl:template match=""/""><html><body>Özel görünüm</body></html></xsl:template></xsl:stylesheet>"
        ' Builds an attachment reference whose content is the Base64 of the given text, under the
        ' given file name.
        Dim ek = Function(dosya As String, icerik As String) <cac:AdditionalDocumentReference><cac:Attachment>
                                                                 <cbc:EmbeddedDocumentBinaryObject filename=<%= dosya %>><%= strToBase64(icerik) %></cbc:EmbeddedDocumentBinaryObject>
                                                             </cac:Attachment></cac:AdditionalDocumentReference>
        Dim ozel As String = Guid.NewGuid.ToString()
        Dim belge = XDocument.Load(FT.Fatura_Baslik.Entegrasyon_XmlYol & ad & ".xml")
        ' Both attachments go straight after UUID, with the stylesheet before the PDF.
        belge.Root.<cbc:UUID>.Single().AddAfterSelf(ek("ozel.xslt", xslt), ek("fatura.pdf", "%PDF-1.4 fatura"))
        ' The document is saved under a new name, and FATID 0 is passed for it. The view therefore
        ' has to come from this file.
        belge.Save(FT.Fatura_Baslik.Entegrasyon_XmlYol & ozel & ".xml")
        Using y As New MkutuYanit("Tamam"), F As New EFaturaGoster With {.MyUrl = ozel, .FATID = 0, .FATTUR = 10, .MyTur = "C", .FATURATUR = "E-ARŞİV"}
            F.Show()
            ' MkutuYanit answers any box and records its text, so an empty list means that no
            ' warning was shown.
            Assert.Empty(y.Mesajlar)
        End Using
        Assert.Contains("Özel görünüm", IO.File.ReadAllText(tempPath & "\" & ozel & ".html"))

        ' A document recorded nowhere is reported, and no empty file is left to be taken for it next time.
        Dim yok As String = Guid.NewGuid.ToString()
        Using y As New MkutuYanit("Tamam"), F As New EFaturaGoster With {.MyUrl = yok, .FATID = -1, .FATTUR = 10, .MyTur = "C", .FATURATUR = "E-ARŞİV"}
            F.Show()
            ' The message is compared as the viewer spells it.
            Assert.StartsWith("Xml Dosyası Bununamadı", y.Mesajlar.Single)
        End Using
        Assert.False(IO.File.Exists(FT.Fatura_Baslik.Entegrasyon_XmlYol & yok & ".xml"))
    End Sub

    <Fact>
    Public Sub Xml_Hazirla_iletisim_vergisi_tevkifat_ve_KDVsiz_birim_fiyat()
        ' Two sold lines at VAT-inclusive prices: 2 x 118.00 (18% VAT, 5% communication tax 10.00) and 1 x 59.00
        ' (18% VAT); half of the VAT withheld.
        Dim id As Integer = Sira.Next(100000, 999999)
        ' A random id can repeat from an earlier run, so any rows left under it are removed first.
        Yaz("DELETE FROM " & KUL.tper & "stkhmas WHERE a_tur = 10 AND a_id = @p0", id)
        Yaz("DELETE FROM " & KUL.tper & "stkhdet WHERE a_tur = 10 AND a_id = @p0", id)
        ' The header totals follow from the lines. 236 + 59 = 295, VAT is 36 + 9 = 45, and the
        ' withheld VAT is 50% of 45 = 22.5.
        Yaz("INSERT INTO " & KUL.tper & "stkhmas (a_tur, a_id, a_tarih, a_vadetarihi, a_ctime, a_cari_id, a_did, a_dkur, a_tuttop, a_kdvtop, a_isktop, a_otvtop, a_oivt, a_kdvtevtut, a_kdvtevora)" &
            " VALUES (10, @p0, @p1, @p1, '10:00:00', 1, 0, 1, 295, 45, 0, 0, 10, 22.5, 50)", id, Date.Today)
        ' Prices include VAT, so 118 / 1.18 = 100 per unit. The two units make a net 200: 18% VAT
        ' on it is 36, and 5% communication tax is 10.
        Yaz("INSERT INTO " & KUL.tper & "stkhdet (a_tur, a_id, a_sira, a_stok_id, a_fattur, a_fatid, a_sbrm, a_mik, a_sbrmmik, a_brmfiy, a_sbrmfiy, a_kdv, a_kdvtut, a_tutar, a_oivy, a_oivt, a_isktut, a_otvtut)" &
            " VALUES (10, @p0, 1, 1, 10, @p0, N'ADET', 2, 2, 118, 118, 18, 36, 236, 5, 10, 0, 0), (10, @p0, 2, 3, 10, @p0, N'ADET', 1, 1, 59, 59, 18, 9, 59, 0, 0, 0, 0)", id)
        Dim FT As New X_EFatura, KL As New X_EFatura.Veri_MalHizmet, VMM As New X_EFatura.Veri_MalHizmetKdvBilgisi, VM As New X_EFatura.Veri_KdvBilgisi
        Using T As New Tahsilat
            ' Type 10 and the id select the header and lines written above; only FT is checked
            ' afterwards.
            T.Xml_Hazirla(10, id, FT, KL, VMM, VM, "E-ARŞİV", 0, 0)
        End Using
        ' The communication tax gets its own tax row, under code 4080.
        Assert.Equal(10.0, FT.Kdv_Satirlari.Single(Function(v) v.Kdv_VergiKodlari = "4080").Kdv_Tutarlari)
        ' Each item's unit price without VAT, and its withholding row pointing at the item itself.
        Assert.Equal({"STK001 100", "STK003 50"}, FT.Fatura_Satirlari.Select(Function(k) k.Fatura_KalemKod & " " & k.Fatura_KalemBirimFiyat).OrderBy(Function(a) a).ToArray())
        ' Each line's withholding row (code 9015) points back at its own zero-based position.
        Assert.All(FT.Fatura_Satirlari, Sub(k) Assert.Equal(k.Fatura_KalemSiraNo - 1, k.Kdv_Satirlari.Single(Function(v) v.Kdv_VergiKodlari = "9015").Kdv_StokIDSira))
    End Sub
End Class
