' Invoice business object: the document lives in stkcmas/stkcdet; approval posts it as the stock movement
' in stkhmas/stkhdet (same a_tur/a_id, lines with a_fattur/a_fatid), which reports and the e-document read.

Public Class X_Fatura
    ''' <summary>
    ''' Header used by Fatura_Ekle; Fatura_Bul replaces it with a new object, so values set before
    ''' loading (such as Her_Turlu_Sil) are lost and must be set again afterwards.
    ''' </summary>
    Public Fatura_Baslik As New Veri_Baslik
    ''' <summary>Why the last call failed.</summary>
    Public Hata_text As String = ""
    ''' <summary>
    ''' Lines queued by Fatura_Satir_Ekle and written by Fatura_Ekle in list order as a_sira 1, 2,
    ''' …; Fatura_Bul empties it without loading the stored lines.
    ''' </summary>
    Private Satirlar As New List(Of Veri_Detay)
    ''' <summary>
    ''' The document that Fatura_Onayla, Fatura_OnayIptal and Fatura_Sil act on; only a successful
    ''' Fatura_Ekle or Fatura_Bul sets it, so one of them must run first.
    ''' </summary>
    Private F_Tur As Long
    Private F_Id As Long

    Public Class Veri_Baslik
        Public Fatura_Turu As Long
        Public Acik_Kapali As String = ""
        Public Aciklaması As String = ""
        Public Adres_Id As Long
        Public Belge_Nosu As String = ""
        Public Islem_Nosu As String = ""
        Public Cari_Id As Long
        Public Cikti_Turu As String = ""
        Public Depo_Id As Long
        Public Depo_Id_Ters As Long
        Public Doviz_Id As Long
        ''' <summary>
        ''' A rate of 0 is treated as 1 by Fatura_Ekle, so the foreign total is never divided by
        ''' zero.
        ''' </summary>
        Public Doviz_Kuru As Double = 1
        Public Fatura_Baglantisi As Long
        Public Fatura_Cari_Adi As String = ""
        Public Fatura_Cari_AdresSat1 As String = ""
        Public Fatura_Cari_AdresSat2 As String = ""
        Public Fatura_Cari_VergiDairesi As String = ""
        Public Fatura_Cari_VergiNo As String = ""
        Public Fatura_Grup_Turu As Long
        Public Fiyat_Listesi_Id As Long
        Public Genel_Iskontosu As Double
        Public Irsaliye_Nosu As String = ""
        Public Irsaliye_Tarihi As String = ""
        Public Islem_Yeri As String = ""
        Public Islem_Yeri_Id As Long
        Public Islem_Yeri_Tur As Long
        Public Kapama_Taksit_Sayisi As Integer
        Public Kapama_Turu As Integer
        Public Kapama_Yeri As Long
        ''' <summary>
        ''' Percentage of the invoice's total VAT; Fatura_Ekle stores the resulting amount as
        ''' a_kdvtevtut.
        ''' </summary>
        Public Kdv_Tevkifat_Orani As Double
        Public Komisyon_Tutari As Double
        Public Ozel_Iletisim_Vergi_Orani As Double
        Public Personel_Id As Long
        Public Puan_Kapama_Taksit_Sayisi As Integer
        Public Puan_Kapama_Turu As Integer
        Public Puan_Kapama_Yeri As Long
        Public Siparis_Nosu As String = ""
        Public Sube_Id As Long
        Public Tarihi As String = ""
        Public Vade_Tarihi As String = ""
        Public Bloke As Integer
        Public RiskLimit_Kontrol As Integer
        Public CUser As Long
        ''' <summary>1 lets Fatura_Sil delete a blocked (a_bloke) document.</summary>
        Public Her_Turlu_Sil As Integer
        ''' <summary>The customer card's e-invoice status (cari.a_efatkontrol: 1 registered user, 2 standard = e-archive).</summary>
        Public Efatura As Integer
    End Class

    ''' <summary>An invoice line. The unit price includes VAT, as the sales screen holds it.</summary>
    Public Class Veri_Detay
        Public Depo_Id As Long
        Public Fatura_Cikti As String = ""
        Public Fatura_Fiyat As Double
        Public Masref_Merkezi As Long
        Public Masref_Yeri As Long
        Public Satir_Aciklamasi As String = ""
        Public Satir_Doviz_Id As Long
        Public Satir_Doviz_Kuru As Double = 1
        Public Satir_Durum_Tarihi As String = ""
        Public Satir_Durumu As String = ""
        Public Satir_Genel_İskonto_Orani As Double
        Public Satir_Genel_İskonto_Tutari As Double
        Public Satir_Iskonto_1_Oran As Double
        Public Satir_Iskonto_2_Oran As Double
        Public Satir_Iskonto_3_Oran As Double
        Public Satir_Iskonto_4_Oran As Double
        Public Satir_Iskonto_5_Oran As Double
        Public Satir_Iskonto_6_Oran As Double
        Public Satir_Islem_Birim_Fiyati As Double
        Public Satir_Islem_Birim_Miktari As Double
        Public Satir_Islem_Birimi As String = ""
        Public Satir_Kdv_Orani As Double
        Public Satir_Ozel_Iletisim_Vergi_Orani As Double
        Public Satir_Ozel_Tuketim_Vergisi_Orani As Double
        Public Satir_Personel_Id As Long
        Public Stok_Id As Long
        Public Siparis_Turu As Long
        Public Siparis_Id As Long
        Public Siparis_Sira As Long
        Public Bloke As Integer
        ''' <summary>The a_sira of the package line this component line belongs to; 0 = a main line.</summary>
        Public Satir_Bagli_Satir_Id As Long
        ''' <summary>
        ''' Filled by Hesapla from the fields above; anything the caller sets here is overwritten
        ''' when the line is written.
        ''' </summary>
        Friend Kalem_Iskonto, Iskonto_Tutari, Kdv_Tutari, Otv_Tutari, Oiv_Tutari, Tutar As Double

        ''' <summary>Discounts 1-6 apply one after another on the VAT-inclusive amount, the general discount on the
        ''' VAT-exclusive rest; a_isktut is the whole discount without VAT, so a_tutar - a_kdvtut + a_isktut is the
        ''' gross amount without VAT.</summary>
        Friend Sub Hesapla()
            ' Example: 2 × 59 at 18% VAT, discount 1 of 10% and general discount of 5% gives brut
            ' 118, net 106.2, kdvsiz 90, general discount 4.5, matrah 85.5, Kdv 15.39, Tutar
            ' 100.89, Kalem_Iskonto 10 and Iskonto_Tutari 14.5.
            Dim kdv As Double = Satir_Kdv_Orani / 100
            Dim brut As Double = Satir_Islem_Birim_Miktari * Satir_Islem_Birim_Fiyati
            Dim net As Double = brut
            For Each o As Double In {Satir_Iskonto_1_Oran, Satir_Iskonto_2_Oran, Satir_Iskonto_3_Oran, Satir_Iskonto_4_Oran, Satir_Iskonto_5_Oran, Satir_Iskonto_6_Oran}
                net -= net * o / 100
            Next
            ' VAT is taken out only after the line discounts, so discounts 1-6 apply to the
            ' VAT-inclusive price while the general discount applies to the VAT-exclusive rest.
            Dim kdvsiz As Double = net / (1 + kdv)
            Satir_Genel_İskonto_Tutari = kurus(kdvsiz * Satir_Genel_İskonto_Orani / 100, 2)
            Dim matrah As Double = kdvsiz - Satir_Genel_İskonto_Tutari
            Kdv_Tutari = kurus(matrah * kdv, 2)
            Otv_Tutari = kurus(matrah * Satir_Ozel_Tuketim_Vergisi_Orani / 100, 2)
            Oiv_Tutari = kurus(matrah * Satir_Ozel_Iletisim_Vergi_Orani / 100, 2)
            ' ÖTV and ÖİV are added on top of the VAT-inclusive base, and VAT is not charged on
            ' them.
            Tutar = kurus(matrah * (1 + kdv) + Otv_Tutari + Oiv_Tutari, 2)
            Kalem_Iskonto = kurus((brut - net) / (1 + kdv), 2)
            Iskonto_Tutari = kurus(brut / (1 + kdv) - matrah, 2)
        End Sub
    End Class

    Public Sub Fatura_Satir_Ekle(ByVal d As Veri_Detay)
        Satirlar.Add(d)
    End Sub

    Private Const CDET_KOLON As String = "a_tur, a_id, a_sira, a_tarih, a_cari_id, a_stok_id, a_ambar_id, a_mik, a_brmfiy, a_kdv, a_kdvtut, a_isk, a_isk1, a_isk2, a_isk3, a_isk4, a_isk5, a_isktut, a_otv, a_otvtut, a_tutar, a_ack, a_durum, a_perid, a_atar, a_bloke, a_kesin, a_did, a_dtut, a_dkur, a_masmer, a_masyer, a_fatfiyat, a_fateh, a_fattur, a_fatid, a_sbrm, a_sbrmcrp, a_sbrmmik, a_sbrmfiy, a_oivy, a_oivt, a_sube_id, a_gsisko, a_gsiskt, a_refsira"

    Private Shared Sub Satir_Yaz(ByVal tr As Islem, ByVal tablo As String, ByVal tur As Long, ByVal id As Long, ByVal sira As Integer,
                                 ByVal tarih As Object, ByVal cari As Long, ByVal sube As Long, ByVal d As Veri_Detay)
        ' Guards the a_dtut division; for example a Tutar of 100.89 at rate 30 is stored as 3.363.
        Dim kur As Double = If(d.Satir_Doviz_Kuru = 0, 1, d.Satir_Doviz_Kuru)
        ' The line points at its own document through a_fattur/a_fatid, a_kesin starts at 0,
        ' a_sbrmcrp is fixed at 1, and a main line stores a null a_refsira while a component
        ' stores its package line's a_sira.
        Tx_Ekle(tr, tablo, CDET_KOLON, tur, id, sira, tarih, cari, d.Stok_Id, d.Depo_Id, d.Satir_Islem_Birim_Miktari,
                d.Satir_Islem_Birim_Fiyati, d.Satir_Kdv_Orani, d.Kdv_Tutari, d.Satir_Iskonto_1_Oran, d.Satir_Iskonto_2_Oran,
                d.Satir_Iskonto_3_Oran, d.Satir_Iskonto_4_Oran, d.Satir_Iskonto_5_Oran, d.Satir_Iskonto_6_Oran, d.Iskonto_Tutari,
                d.Satir_Ozel_Tuketim_Vergisi_Orani, d.Otv_Tutari, d.Tutar, d.Satir_Aciklamasi, d.Satir_Durumu, d.Satir_Personel_Id,
                Tarih_Deg(d.Satir_Durum_Tarihi), d.Bloke, 0, d.Satir_Doviz_Id, d.Tutar / kur, kur, d.Masref_Merkezi, d.Masref_Yeri,
                d.Fatura_Fiyat, d.Fatura_Cikti, tur, id, d.Satir_Islem_Birimi, 1, d.Satir_Islem_Birim_Miktari,
                d.Satir_Islem_Birim_Fiyati, d.Satir_Ozel_Iletisim_Vergi_Orani, d.Oiv_Tutari, sube, d.Satir_Genel_İskonto_Orani,
                d.Satir_Genel_İskonto_Tutari, If(d.Satir_Bagli_Satir_Id = 0, Nothing, CObj(d.Satir_Bagli_Satir_Id)))
    End Sub

    ''' <summary>Writes the header and the lines as a new document (not approved) and returns its id; 0 on failure.</summary>
    Public Function Fatura_Ekle() As Long
        Dim B As Veri_Baslik = Fatura_Baslik
        Dim id As Long = 0, efat As Integer = 0
        Dim tuttop, isktop, kalisk, kdvtop, otvtop, oivt As Double
        ' Hesapla runs on every line, components included, so each has its own amounts to write
        ' even though only main lines are summed.
        For Each d As Veri_Detay In Satirlar
            d.Hesapla()
            ' Components of a package move stock but are not sold on their own: the totals are the main lines'.
            If d.Satir_Bagli_Satir_Id = 0 Then
                tuttop += d.Tutar : isktop += d.Iskonto_Tutari : kalisk += d.Kalem_Iskonto
                kdvtop += d.Kdv_Tutari : otvtop += d.Otv_Tutari : oivt += d.Oiv_Tutari
            End If
        Next
        Dim kur As Double = If(B.Doviz_Kuru = 0, 1, B.Doviz_Kuru)
        ' Withholding is the given percentage of the summed VAT; for example 15.39 at 50% gives
        ' 7.70 after kurus.
        Dim kdvtevtut As Double = kurus(kdvtop * B.Kdv_Tevkifat_Orani / 100, 2)
        Dim tarih As Object = Tarih_Deg(B.Tarihi)
        ' Creation and modification stamps (a_cdate/a_ctime and a_mdate/a_mtime) receive the same
        ' date and time.
        Dim bugun As Object = Tarih_Deg(TTAR.TARIH), zaman As String = Saat()
        Hata_text = Tx_Yap(Sub(tr)
                               ' Numbered past both the documents and the movements of the type, as TSAY.MAX_FIS_SCFAT does.
                               id = Math.Max(Sonraki_Id(tr, KUL.tper & "stkcmas", B.Fatura_Turu), Sonraki_Id(tr, KUL.tper & "stkhmas", B.Fatura_Turu))
                               ' a_kesin is written as 0, so the new document is unapproved and
                               ' has no stkhmas movement until Fatura_Onayla; a_dtut holds the
                               ' total divided by the rate.
                               Tx_Ekle(tr, KUL.tper & "stkcmas", "a_tur, a_id, a_kod, a_bno, a_ack, a_tarih, a_irsaliye, a_irsaliyetar, a_vadetarihi, a_cari_id, a_ambar_id, a_giskonto, a_isktop, a_kdvtop, a_otvtop, a_tuttop, a_cuser, a_cdate, a_ctime, a_muser, a_mdate, a_mtime, a_bloke, a_kesin, a_ciktur, a_fcari, a_fadres1, a_fadres2, a_fvno, a_fvda, a_ka, a_personel, a_fattur, a_katur, a_kayer, a_taksay, a_komtut, a_kdvtevora, a_kdvtevtut, a_yer, a_yerid, a_yertur, a_dkatur, a_dkayer, a_dtaksay, a_oivt, a_did, a_dkur, a_dtut, a_sube_id, a_kalisktop",
                                       B.Fatura_Turu, id, B.Islem_Nosu, B.Belge_Nosu, B.Aciklaması, tarih, B.Irsaliye_Nosu, Tarih_Deg(B.Irsaliye_Tarihi),
                                       Tarih_Deg(B.Vade_Tarihi), B.Cari_Id, B.Depo_Id, B.Genel_Iskontosu, isktop, kdvtop, otvtop, tuttop, B.CUser, bugun, zaman,
                                       B.CUser, bugun, zaman, B.Bloke, 0, B.Cikti_Turu, B.Fatura_Cari_Adi, B.Fatura_Cari_AdresSat1, B.Fatura_Cari_AdresSat2,
                                       B.Fatura_Cari_VergiNo, B.Fatura_Cari_VergiDairesi, B.Acik_Kapali, B.Personel_Id, B.Fatura_Grup_Turu, B.Kapama_Turu,
                                       B.Kapama_Yeri, B.Kapama_Taksit_Sayisi, B.Komisyon_Tutari, B.Kdv_Tevkifat_Orani, kdvtevtut, B.Islem_Yeri, B.Islem_Yeri_Id,
                                       B.Islem_Yeri_Tur, B.Puan_Kapama_Turu, B.Puan_Kapama_Yeri, B.Puan_Kapama_Taksit_Sayisi, oivt, B.Doviz_Id, kur, tuttop / kur,
                                       B.Sube_Id, kalisk)
                               For s As Integer = 0 To Satirlar.Count - 1
                                   Satir_Yaz(tr, KUL.tper & "stkcdet", B.Fatura_Turu, id, s + 1, tarih, B.Cari_Id, B.Sube_Id, Satirlar(s))
                               Next
                               ' Read inside the same transaction, but copied to the header only
                               ' after the whole write succeeded.
                               efat = Cari_Efatura(tr, B.Cari_Id)
                           End Sub)
        If Hata_text <> "" Then Return 0
        ' Later calls such as Fatura_Onayla act on this new document without a Fatura_Bul.
        F_Tur = B.Fatura_Turu : F_Id = id
        B.Efatura = efat
        Return id
    End Function

    Private Shared Function Cari_Efatura(ByVal tr As Islem, ByVal cari As Long) As Integer
        Return NULN(Tx_Tablo(tr, "SELECT a_efatkontrol FROM " & KUL.tfrm & "cari WHERE a_id = @p0", cari), 0, "a_efatkontrol")
    End Function

    ''' <summary>Loads the header of document tur/id; the later calls work on it.</summary>
    Public Function Fatura_Bul(ByVal tur As Long, ByVal id As Long) As Boolean
        Dim dt As DataTable = Nothing, efat As Integer = 0
        Hata_text = Tx_Yap(Sub(tr)
                               dt = Tx_Tablo(tr, "SELECT * FROM " & KUL.tper & "stkcmas WHERE a_tur = @p0 AND a_id = @p1", tur, id)
                               ' The customer id comes from the row just read, so the e-invoice
                               ' status reflects the card as it is now, not when the document was
                               ' written.
                               efat = Cari_Efatura(tr, NULN(dt, 0, "a_cari_id"))
                           End Sub)
        If Hata_text = "" AndAlso dt.Rows.Count = 0 Then Hata_text = tur & "/" & id & " nolu fatura bulunamadı."
        If Hata_text <> "" Then Return False
        F_Tur = tur : F_Id = id
        Satirlar.Clear()
        ' Only these header fields are loaded; all others, including Her_Turlu_Sil, return to
        ' their defaults.
        Fatura_Baslik = New Veri_Baslik With {
            .Fatura_Turu = tur, .Islem_Nosu = NULA(dt, 0, "a_kod"), .Belge_Nosu = NULA(dt, 0, "a_bno"), .Aciklaması = NULA(dt, 0, "a_ack"),
            .Cari_Id = NULN(dt, 0, "a_cari_id"), .Depo_Id = NULN(dt, 0, "a_ambar_id"), .Sube_Id = NULN(dt, 0, "a_sube_id"),
            .Doviz_Id = NULN(dt, 0, "a_did"), .Doviz_Kuru = NULD(dt, 0, "a_dkur"), .Bloke = NULN(dt, 0, "a_bloke"), .CUser = NULN(dt, 0, "a_cuser"),
            .Efatura = efat}
        Return True
    End Function

    ''' <summary>The document's approval flag (a_kesin) and block flag (a_bloke); refuses when it is gone.</summary>
    Private Function Durum(ByVal tr As Islem) As DataTable
        ' Reads the stored flags inside the caller's transaction, so the approval and delete
        ' checks never rely on the header held in memory.
        Dim dt As DataTable = Tx_Tablo(tr, "SELECT a_kesin, a_bloke FROM " & KUL.tper & "stkcmas WHERE a_tur = @p0 AND a_id = @p1", F_Tur, F_Id)
        If dt.Rows.Count = 0 Then Throw New Exception(F_Tur & "/" & F_Id & " nolu fatura bulunamadı.")
        Return dt
    End Function
    ''' <summary>Posts the document as a stock movement: header to stkhmas, lines to stkhdet with the direction
    ''' of its type from maxid (a_deger 1 = in "G", -1 = out "C"), and marks it approved (a_kesin = 1).</summary>
    Public Function Fatura_Onayla() As Boolean
        Hata_text = Tx_Yap(Sub(tr)
                               ' The state check runs before the direction lookup and the inserts,
                               ' so a refused call writes nothing.
                               If NULN(Durum(tr), 0, "a_kesin") = 1 Then Throw New Exception("Fatura zaten onaylı.")
                               Dim yon As DataTable = Tx_Tablo(tr, "SELECT a_deger FROM " & KUL.tper & "maxid WHERE a_id = @p0", F_Tur)
                               If yon.Rows.Count = 0 Then Throw New Exception(F_Tur & " hareket türü tanımlı değil (maxid).")
                               ' Copies the header row as it is stored; a_yurtdisi, a_yazsay and
                               ' a_efatyazsay start at 0.
                               Tx_Kos(tr, "INSERT INTO " & KUL.tper & "stkhmas (a_tur, a_id, a_bno, a_tarih, a_ctime, a_vadetarihi, a_ack, a_cari_id, a_cuser, a_sube_id, a_did, a_dkur, a_tuttop, a_isktop, a_kdvtop, a_otvtop, a_kdvtevtut, a_kdvtevora, a_oivt, a_yurtdisi, a_yazsay, a_efatyazsay)" &
                                      " SELECT a_tur, a_id, a_bno, a_tarih, a_ctime, a_vadetarihi, a_ack, a_cari_id, a_cuser, a_sube_id, a_did, a_dkur, a_tuttop, a_isktop, a_kdvtop, a_otvtop, a_kdvtevtut, a_kdvtevora, a_oivt, 0, 0, 0" &
                                      " FROM " & KUL.tper & "stkcmas WHERE a_tur = @p0 AND a_id = @p1", F_Tur, F_Id)
                               ' An a_deger of 1 gives "G"; any other value, not only -1, gives
                               ' "C".
                               Hareket_Yaz(tr, F_Tur, F_Id, If(NULN(yon, 0, "a_deger") = 1, "G", "C"), 0)
                               ' Both tables are marked only after the movement rows exist, all
                               ' inside the one transaction.
                               Kesin_Yaz(tr, 1)
                           End Sub)
        Return Hata_text = ""
    End Function

    ''' <summary>Copies document lines to the movement (sira 0 = all of them) with direction gc.</summary>
    Private Shared Sub Hareket_Yaz(ByVal tr As Islem, ByVal tur As Long, ByVal id As Long, ByVal gc As String, ByVal sira As Integer)
        ' Each movement line keeps the document line's a_sira and refers back through
        ' a_fattur/a_fatid; @p3 = 0 copies every line, while Paket_Stk_Kontrol passes one a_sira
        ' to copy a single new line.
        Tx_Kos(tr, "INSERT INTO " & KUL.tper & "stkhdet (a_tur, a_id, a_sira, a_tarih, a_cari_id, a_stok_id, a_mik, a_brmfiy, a_kdv, a_kdvtut, a_isktut, a_otv, a_otvtut, a_tutar, a_ack, a_fattur, a_fatid, a_sbrm, a_sbrmmik, a_sbrmfiy, a_oivy, a_oivt, a_refsira, a_gc, a_omtrhid, a_omtrhoran)" &
               " SELECT a_tur, a_id, a_sira, a_tarih, a_cari_id, a_stok_id, a_mik, a_brmfiy, a_kdv, a_kdvtut, a_isktut, a_otv, a_otvtut, a_tutar, a_ack, a_tur, a_id, a_sbrm, a_sbrmmik, a_sbrmfiy, a_oivy, a_oivt, a_refsira, @p2, 0, 0" &
               " FROM " & KUL.tper & "stkcdet WHERE a_tur = @p0 AND a_id = @p1 AND (@p3 = 0 OR a_sira = @p3)", tur, id, gc, sira)
    End Sub

    ''' <summary>
    ''' Sets the flag on the header and on every line of F_Tur/F_Id.
    ''' </summary>
    Private Sub Kesin_Yaz(ByVal tr As Islem, ByVal kesin As Integer)
        For Each t As String In {"stkcmas", "stkcdet"}
            Tx_Kos(tr, "UPDATE " & KUL.tper & t & " SET a_kesin = @p2 WHERE a_tur = @p0 AND a_id = @p1", F_Tur, F_Id, kesin)
        Next
    End Sub

    ''' <summary>Takes the approval back: removes the stock movement and marks the document unapproved.</summary>
    Public Function Fatura_OnayIptal() As Boolean
        Hata_text = Tx_Yap(Sub(tr)
                               ' Only an approved document can be cancelled; the movement lines
                               ' are removed before their header, then the flags are cleared.
                               If NULN(Durum(tr), 0, "a_kesin") <> 1 Then Throw New Exception("Fatura onaylı değil.")
                               Tx_Kos(tr, "DELETE FROM " & KUL.tper & "stkhdet WHERE a_tur = @p0 AND a_id = @p1", F_Tur, F_Id)
                               Tx_Kos(tr, "DELETE FROM " & KUL.tper & "stkhmas WHERE a_tur = @p0 AND a_id = @p1", F_Tur, F_Id)
                               Kesin_Yaz(tr, 0)
                           End Sub)
        Return Hata_text = ""
    End Function

    ''' <summary>Deletes the document. An approved one must have its approval cancelled first; a blocked one
    ''' (a_bloke) goes only with Her_Turlu_Sil = 1.</summary>
    Public Function Fatura_Sil() As Boolean
        Hata_text = Tx_Yap(Sub(tr)
                               Dim dt As DataTable = Durum(tr)
                               ' Deletes only stkcmas/stkcdet, which is why an approved document
                               ' with stkhmas rows is refused.
                               If NULN(dt, 0, "a_kesin") = 1 Then Throw New Exception("Onaylı fatura silinemez, önce onayı iptal edilmelidir.")
                               ' The block override is read from the in-memory header, not from
                               ' the database.
                               If NULN(dt, 0, "a_bloke") <> 0 And Fatura_Baslik.Her_Turlu_Sil <> 1 Then Throw New Exception("Bloke fatura silinemez.")
                               Tx_Kos(tr, "DELETE FROM " & KUL.tper & "stkcdet WHERE a_tur = @p0 AND a_id = @p1", F_Tur, F_Id)
                               Tx_Kos(tr, "DELETE FROM " & KUL.tper & "stkcmas WHERE a_tur = @p0 AND a_id = @p1", F_Tur, F_Id)
                           End Sub)
        Return Hata_text = ""
    End Function

    ''' <summary>For each main line of invoice tur/id whose stock is a package (it has a product tree,
    ''' 01_uagacmas.a_cari_id = stock id) and has no component lines yet, adds the components from the tree
    ''' (Carpan times the tree quantity per package, tree prices, no discounts) to the document and, when it
    ''' is approved, to the movement.</summary>
    Public Sub Paket_Stk_Kontrol(ByVal tur As Long, ByVal id As Long, ByVal Carpan As Double)
        ' Works on tur/id directly, so it needs no prior Fatura_Bul and leaves F_Tur/F_Id
        ' unchanged.
        Hata_text = Tx_Yap(Sub(tr)
                               ' gc is the direction of the existing movement; it stays empty when
                               ' the document has no movement rows, and then only stkcdet receives
                               ' the components.
                               Dim gc As String = NULA(Tx_Tablo(tr, "SELECT a_gc FROM " & KUL.tper & "stkhdet WHERE a_tur = @p0 AND a_id = @p1", tur, id), 0, "a_gc")
                               Dim mas As DataTable = Tx_Tablo(tr, "SELECT a_cari_id, a_sube_id, a_bloke FROM " & KUL.tper & "stkcmas WHERE a_tur = @p0 AND a_id = @p1", tur, id)
                               Dim sat As DataTable = Tx_Tablo(tr, "SELECT a_sira, a_stok_id, a_mik, a_ambar_id, a_perid, a_tarih, a_refsira FROM " & KUL.tper & "stkcdet WHERE a_tur = @p0 AND a_id = @p1 ORDER BY a_sira", tur, id)
                               ' New lines are numbered after the highest a_sira, because the
                               ' query orders by a_sira.
                               Dim sira As Integer = NULN(sat, sat.Rows.Count - 1, "a_sira")
                               For k As Integer = 0 To sat.Rows.Count - 1
                                   ' Skips lines that are themselves components (a_refsira set)
                                   ' and packages that some line already refers to, so repeated
                                   ' calls add nothing twice; lines added in this run are not in
                                   ' sat and are never revisited.
                                   If NULA(sat, k, "a_refsira") <> "" OrElse sat.Select("a_refsira = " & NULN(sat, k, "a_sira")).Length > 0 Then Continue For
                                   Dim agac As DataTable = Tx_Tablo(tr, "SELECT Stok.a_id, AgacDet.a_brmfiy, AgacDet.a_mik, Stok.a_adi, Stok.a_birim, Stok.a_sakdvor" &
                                       " FROM " & KUL.tfrm & "01_uagacdet AS AgacDet INNER JOIN " & KUL.tfrm & "stok AS Stok ON AgacDet.a_stok_id = Stok.a_id" &
                                       " INNER JOIN " & KUL.tfrm & "01_uagacmas AS Master ON AgacDet.a_tur = Master.a_tur AND AgacDet.a_id = Master.a_id" &
                                       " WHERE Master.a_cari_id = @p0", NULN(sat, k, "a_stok_id"))
                                   For i As Integer = 0 To agac.Rows.Count - 1
                                       Dim d As New Veri_Detay With {.Stok_Id = NULN(agac, i, "a_id"), .Satir_Aciklamasi = NULA(agac, i, "a_adi"),
                                           .Satir_Islem_Birimi = NULA(agac, i, "a_birim"), .Satir_Kdv_Orani = NULD(agac, i, "a_sakdvor"),
                                           .Satir_Islem_Birim_Fiyati = NULD(agac, i, "a_brmfiy"), .Fatura_Fiyat = NULD(agac, i, "a_brmfiy"),
                                           .Satir_Islem_Birim_Miktari = NULD(agac, i, "a_mik") * NULD(sat, k, "a_mik") * Carpan,
                                           .Depo_Id = NULN(sat, k, "a_ambar_id"), .Satir_Personel_Id = NULN(sat, k, "a_perid"), .Fatura_Cikti = "E",
                                           .Bloke = NULN(mas, 0, "a_bloke"), .Satir_Bagli_Satir_Id = NULN(sat, k, "a_sira")}
                                       ' With no discounts set, the line's amounts come from the
                                       ' tree price and the stock's sales VAT rate alone.
                                       d.Hesapla()
                                       sira += 1
                                       ' Each component inherits its parent line's date, warehouse
                                       ' and staff, and the header's customer, branch and block
                                       ' flag.
                                       Satir_Yaz(tr, KUL.tper & "stkcdet", tur, id, sira, sat.Rows(k)("a_tarih"), NULN(mas, 0, "a_cari_id"), NULN(mas, 0, "a_sube_id"), d)
                                       If gc <> "" Then Hareket_Yaz(tr, tur, id, gc, sira)
                                   Next
                               Next
                           End Sub)
    End Sub
End Class
