' Builds one electronic invoice object, FT, from a stock document identified by Tur and Idd,
' reading the company, document header, customer, linked documents, tax totals and grouped lines
' through SQL_TABLO. The header currency rate is set first because nearly every later amount is
' divided by it. Tax summary rows go into FT.Kdv_Satirlari, and each grouped line goes into
' FT.Fatura_Satirlari. Each line also gets its own tax breakdown through
' MalHizmetKdv_Satirlari_Ekle, tagged with the line's zero-based position. Export documents
' (a_yurtdisi = 1) load their package data once and copy it onto each line.
Imports System.Xml.Serialization
Imports System.IO.Path
Imports System.Drawing.Printing
Imports eyaz.eyazdll4

Partial Public Class Tahsilat
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills FT in place. KL, VMM and VM are ByRef, so after return the caller holds the last line,
    ''' line-tax row and summary-tax row created here. Yazsay chooses between reusing a stored
    ''' document number and ETTN or generating new ones. gonderimTuru only affects how Fatura_Turu
    ''' is chosen.
    ''' </summary>
    Public Sub Xml_Hazirla(ByVal Tur As Integer, ByVal Idd As Integer,
                           ByRef FT As X_EFatura, ByRef KL As X_EFatura.Veri_MalHizmet,
                           ByRef VMM As X_EFatura.Veri_MalHizmetKdvBilgisi,
                           ByRef VM As X_EFatura.Veri_KdvBilgisi, ByRef gonderimTuru As String, ByVal Yazsay As Integer, ByVal IDDKontrol As Integer)

        Dim Sql$ = ""

        Dim Tbl_Det As DataTable
        Dim Tbl_Firma As DataTable
        Dim Tbl_Stk As DataTable
        Dim Tbl_Cari As DataTable
        Dim Tbl_Irs As DataTable
        Dim Tbl_KDV As DataTable
        ' Created empty here and filled only on the export path; it is read only inside the
        ' per-line export block, which checks the same a_yurtdisi flag.
        Dim Tbl_Ihracat As New DataTable

        Sql = ""
        ' Reads the single company row for KUL.FIRMA. The LEFT join to tbl_efirma still returns
        ' the company when it has no e-invoice settings, so the integration fields read below fall
        ' back to NULN/NULA results. The INNER join to tbl_ULKE requires a matching country row.
        Sql = " SELECT tbl_firma.a_fvn, tbl_firma.a_adi, tbl_firma.a_fadres1 + ' ' + tbl_firma.a_fadres2 AS a_adres, tbl_firma.a_fadres3 AS a_kapino, "
        Sql &= " tbl_firma.a_filce, tbl_firma.a_fsehir, tbl_ULKE.a_adi AS a_ulke, tbl_firma.a_fvd, "
        Sql &= " tbl_firma.a_ftel, tbl_firma.a_ffax, tbl_firma.a_eposta, tbl_firma.a_epostag, tbl_efirma.a_sfatyol,"
        Sql &= " tbl_efirma.a_entegrefirma, tbl_efirma.a_entegrekul, tbl_efirma.a_entegresifre, tbl_firma.a_fpostakod,tbl_efirma.a_mersisno, tbl_efirma.a_fstoktur"
        Sql &= " FROM tbl_firma INNER JOIN"
        Sql &= " tbl_ULKE ON tbl_firma.a_fulke = tbl_ULKE.a_id LEFT OUTER JOIN"
        Sql &= " tbl_efirma ON tbl_firma.a_id = tbl_efirma.a_id"
        Sql &= " WHERE tbl_firma.a_id = " & Val(KUL.FIRMA) & ""
        Tbl_Firma = SQL_TABLO(Sql, "T")

        Sql = ""
        ' Document header for Tur/Idd, joined to its currency so a_simge gives the invoice
        ' currency. Row 0 of this table feeds every header total below.
        Sql = "SELECT StkhMas.a_tur, StkhMas.a_tarih, StkhMas.a_vadetarihi, StkhMas.a_ctime, StkhMas.a_ack, tbl_doviz.a_simge, "
        Sql &= " StkhMas.a_dkur, StkhMas.a_tuttop, StkhMas.a_isktop, StkhMas.a_kdvtop, StkhMas.a_cari_id, StkhMas.a_otvtop, StkhMas.a_kdvtevtut,"
        Sql &= " StkhMas.a_kdvtevora, StkhMas.a_oivt, tbl_doviz.a_kod, tbl_doviz.a_adi, StkhMas.a_yurtdisi,"
        Sql &= " StkhMas.a_kdvtevid"
        Sql = Sql & " FROM " & KUL.tper & "stkhmas AS StkhMas INNER JOIN"
        Sql = Sql & " tbl_doviz ON StkhMas.a_did = tbl_doviz.a_id"
        Sql = Sql & " WHERE  (StkhMas.a_tur = " & Tur & ") AND (StkhMas.a_id = " & Idd & " )"
        Tbl_Stk = SQL_TABLO(Sql, "T")

        ' For export documents, loads every package row of the invoice once, keyed by stock id
        ' through the detail join on type, id and a_sira. Each grouped line later picks its own
        ' rows from this table.
        If NULN(Tbl_Stk, 0, "a_yurtdisi") = 1 Then

            Sql = ""
            Sql = "SELECT  CDet.a_stok_id, tbl_ihracatPaket.a_kod, Ihracat.a_paketno, Ihracat.a_paketadet, Ihracat.a_paketmarka, "
            Sql &= " Ihracat.a_paketgonderimdet, "
            Sql &= " Ihracat.a_gtipno, tbl_ihracatGonderim.a_kod AS a_paketgonderim,   tbl_ihracatTeslim.a_kod  AS a_paketteslim, tbl_ihracatOdeme.a_kod AS a_paketodemeid"
            Sql = Sql & " FROM  " & KUL.tfrm & "ihracat AS Ihracat INNER JOIN"
            Sql &= " tbl_ihracatPaket ON Ihracat.a_paketid = tbl_ihracatPaket.a_id INNER JOIN"
            Sql &= " tbl_ihracatTeslim ON Ihracat.a_paketteslim = tbl_ihracatTeslim.a_id INNER JOIN"
            Sql &= " tbl_ihracatGonderim ON Ihracat.a_paketgonderim = tbl_ihracatGonderim.a_id INNER JOIN"
            Sql = Sql & " " & KUL.tper & "stkcdet AS CDet ON Ihracat.a_fattur = CDet.a_tur AND Ihracat.a_fatid = CDet.a_id AND Ihracat.a_sira = CDet.a_sira  INNER JOIN"
            Sql &= " tbl_ihracatOdeme ON Ihracat.a_paketodemeid = tbl_ihracatOdeme.a_id "
            Sql = Sql & " WHERE  (Ihracat.a_fattur = " & Tur & ") AND (Ihracat.a_fatid = " & Idd & " )"
            Tbl_Ihracat = SQL_TABLO(Sql, "T")
        End If

        ' Writes the NULN reading of a_kdvtevid back into the row before the header copies it into
        ' FaturaTevkifatId.
        Tbl_Stk.Rows(0)("a_kdvtevid") = NULN(Tbl_Stk, 0, "a_kdvtevid")

        ' Integration credentials and the XML path come from the company's tbl_efirma row, so they
        ' are fixed per company rather than per document.
        FT.Fatura_Baslik.Entegrasyon_FirmaID = NULN(Tbl_Firma, 0, "a_entegrefirma")
        FT.Fatura_Baslik.Entegrasyon_KullaniciAdi = NULA(Tbl_Firma, 0, "a_entegrekul")
        FT.Fatura_Baslik.Entegrasyon_Sifre = NULA(Tbl_Firma, 0, "a_entegresifre")
        FT.Fatura_Baslik.Entegrasyon_XmlYol = NULA(Tbl_Firma, 0, "a_sfatyol")
        FT.Fatura_Baslik.Firma_MersisNo = NULA(Tbl_Firma, 0, "a_mersisno")
        FT.Fatura_Baslik.Fatura_YazdirmaSayisi = Yazsay

        ' With a nonzero Yazsay, the number and ETTN already stored in efaturalar for this Tur/Idd
        ' are reused. With zero, the number is blank and every call generates a fresh GUID.
        If Yazsay <> 0 Then
            Dim Tbl_Id As DataTable
            Sql = ""
            Sql = "SELECT a_uid , a_bno"
            Sql = Sql & " FROM " & KUL.tfrm & "efaturalar"
            Sql = Sql & " WHERE  (a_tsettur = " & Tur & ") AND (a_tsetid = " & Idd & " )"
            Tbl_Id = SQL_TABLO(Sql, "T")
            FT.Fatura_Baslik.Fatura_BelgeNo = NULA(Tbl_Id, 0, "a_bno")
            FT.Fatura_Baslik.Fatura_ETTN = NULA(Tbl_Id, 0, "a_uid")
        Else
            FT.Fatura_Baslik.Fatura_BelgeNo = ""
            FT.Fatura_Baslik.Fatura_ETTN = Guid.NewGuid.ToString()
        End If

        FT.Fatura_Baslik.FaturaTevkifatId = NULN(Tbl_Stk, 0, "a_kdvtevid")
        FT.Fatura_Baslik.FaturaIhracat = NULN(Tbl_Stk, 0, "a_yurtdisi")
        FT.Fatura_Baslik.Fatura_Tarihi = NULA(Tbl_Stk, 0, "a_tarih")
        FT.Fatura_Baslik.Fatura_VadeTarihi = NULA(Tbl_Stk, 0, "a_vadetarihi")
        FT.Fatura_Baslik.Fatura_Saati = NULA(Tbl_Stk, 0, "a_ctime")
        FT.Fatura_Baslik.Fatura_TSET_Turu = NULD(Tbl_Stk, 0, "a_tur")
        FT.Fatura_Baslik.Fatura_TSET_ID = Idd
        FT.Fatura_Baslik.Fatura_Dovizi = NULA(Tbl_Stk, 0, "a_simge")
        ' A zero stored rate means a document in the home currency, so the rate becomes 1. This
        ' also keeps the divisions below finite; for example, a_dkur 0 gives rate 1 and a_tuttop
        ' 3000 stays 3000.
        If (NULD(Tbl_Stk, 0, "a_dkur")) <> 0 Then
            FT.Fatura_Baslik.Fatura_DovizKuru = kurus(NULD(Tbl_Stk, 0, "a_dkur"), 5)
        Else
            FT.Fatura_Baslik.Fatura_DovizKuru = 1
        End If
        ' Tax, line, payment and alternative payment currencies all mirror the document currency
        ' and rate; no separate rates are kept.
        FT.Fatura_Baslik.Fatura_VergiDovizi = FT.Fatura_Baslik.Fatura_Dovizi
        FT.Fatura_Baslik.Fatura_VergiDovizKuru = FT.Fatura_Baslik.Fatura_DovizKuru
        FT.Fatura_Baslik.Fatura_KalemDovizi = FT.Fatura_Baslik.Fatura_Dovizi
        FT.Fatura_Baslik.Fatura_KalemDovizKuru = FT.Fatura_Baslik.Fatura_DovizKuru
        FT.Fatura_Baslik.Fatura_OdemeDovizi = FT.Fatura_Baslik.Fatura_Dovizi
        FT.Fatura_Baslik.Fatura_OdemeDovizKuru = FT.Fatura_Baslik.Fatura_DovizKuru
        FT.Fatura_Baslik.Fatura_AlternatifOdemeDovizi = FT.Fatura_Baslik.Fatura_Dovizi
        FT.Fatura_Baslik.Fatura_AlternatifOdemeDovizKuru = FT.Fatura_Baslik.Fatura_DovizKuru
        FT.Fatura_Baslik.Fatura_SiparisID = 0
        FT.Fatura_Baslik.Fatura_SiparisTarihi = ""
        FT.Fatura_Baslik.Fatura_IskontoNeden = "[ISKONTO]"
        FT.Fatura_Baslik.Fatura_IskontoDoviz = FT.Fatura_Baslik.Fatura_Dovizi
        ' Stored totals are in the home currency and are converted by dividing by the rate; for
        ' example, a_isktop 300 at rate 30 gives 10. The VAT total here also includes the ÖTV
        ' total a_otvtop.
        FT.Fatura_Baslik.Fat_IskToplamTutar = kurus(NULD(Tbl_Stk, 0, "a_isktop"), 5) / FT.Fatura_Baslik.Fatura_DovizKuru
        FT.Fatura_Baslik.Fatura_KdvToplamTutar = kurus(NULD(Tbl_Stk, 0, "a_kdvtop") + NULD(Tbl_Stk, 0, "a_otvtop"), 5) / FT.Fatura_Baslik.Fatura_DovizKuru
        FT.Fatura_Baslik.Fatura_GenelTutar = kurus(NULD(Tbl_Stk, 0, "a_tuttop") / FT.Fatura_Baslik.Fatura_DovizKuru, 5)
        ' Same as GenelTutar but with the withholding amount a_kdvtevtut added back.
        FT.Fatura_Baslik.Fatura_GenelTutarTefikatli = kurus((NULD(Tbl_Stk, 0, "a_tuttop") + NULD(Tbl_Stk, 0, "a_kdvtevtut")) / FT.Fatura_Baslik.Fatura_DovizKuru, 5)
        ' Rebuilds the pre-discount goods total from the grand total. For example, GenelTutar 118,
        ' tax 18, discount 10 and a_oivt 0 give 118 − 18 + 10 = 110; AraToplam is then 110 − 10 =
        ' 100.
        FT.Fatura_Baslik.Fatura_ToplamTutar = kurus(FT.Fatura_Baslik.Fatura_GenelTutar - FT.Fatura_Baslik.Fatura_KdvToplamTutar + FT.Fatura_Baslik.Fatura_IskToplamTutar - NULD(Tbl_Stk, 0, "a_oivt"), 5)
        FT.Fatura_Baslik.Fatura_AraToplamTutar = kurus(FT.Fatura_Baslik.Fatura_ToplamTutar - FT.Fatura_Baslik.Fatura_IskToplamTutar, 5)
        ' Discount as a percentage of ToplamTutar; with the numbers above, 10 × 100 / 110 =
        ' 9.09091.
        FT.Fatura_Baslik.Fat_IskontoOran = kurus(FT.Fatura_Baslik.Fat_IskToplamTutar * 100 / FT.Fatura_Baslik.Fatura_ToplamTutar, 5)
        ' The note holds the total spelled out by SOKU, rounded to 2 places in document currency,
        ' followed by the document description. The due-date line is inserted only when the due
        ' date differs from the invoice date.
        If NULA(Tbl_Stk, 0, "a_vadetarihi") <> NULA(Tbl_Stk, 0, "a_tarih") Then
            FT.Fatura_Baslik.Fatura_Notu = "Yanlız: " & SOKU(kurus(NULD(Tbl_Stk, 0, "a_tuttop") / FT.Fatura_Baslik.Fatura_DovizKuru, 2), NULA(Tbl_Stk, 0, "a_adi"), NULA(Tbl_Stk, 0, "a_brm")) & vbNewLine & "Vade Tarihi:" & NULA(Tbl_Stk, 0, "a_vadetarihi") & vbNewLine & NULA(Tbl_Stk, 0, "a_ack")
        Else
            FT.Fatura_Baslik.Fatura_Notu = "Yanlız: " & SOKU(kurus(NULD(Tbl_Stk, 0, "a_tuttop") / FT.Fatura_Baslik.Fatura_DovizKuru, 2), NULA(Tbl_Stk, 0, "a_adi"), NULA(Tbl_Stk, 0, "a_brm")) & vbNewLine & NULA(Tbl_Stk, 0, "a_ack")
        End If

        Sql = ""
        ' Counts detail rows with a null a_refsira. The same a_refsira filter is used by the tax
        ' summaries and the grouped line query below.
        Sql = "SELECT COUNT(1) AS a_say "
        Sql = Sql & " FROM " & KUL.tper & "stkhdet"
        Sql = Sql & " WHERE a_fatid = " & Idd
        Sql = Sql & " AND a_fattur = " & Tur
        Sql = Sql & " AND a_refsira IS NULL"
        Tbl_Det = SQL_TABLO(Sql, "T")
        FT.Fatura_Baslik.Fatura_KalemSayisi = NULN(Tbl_Det, 0, "a_say")
        FT.Fatura_Baslik.Satici_VergiNo = NULA(Tbl_Firma, 0, "a_fvn")
        FT.Fatura_Baslik.Satici_Adi = NULA(Tbl_Firma, 0, "a_adi")
        FT.Fatura_Baslik.Satici_Adres = NULA(Tbl_Firma, 0, "a_adres")
        FT.Fatura_Baslik.Satici_EPosta = NULA(Tbl_Firma, 0, "a_epostag")
        FT.Fatura_Baslik.Satici_Fax = NULA(Tbl_Firma, 0, "a_ffax")
        FT.Fatura_Baslik.Satici_Ilce = NULA(Tbl_Firma, 0, "a_filce")
        FT.Fatura_Baslik.Satici_KapiNo = NULA(Tbl_Firma, 0, "a_kapino")
        FT.Fatura_Baslik.Satici_PostaKod = NULA(Tbl_Firma, 0, "a_fpostakod")
        FT.Fatura_Baslik.Satici_Sehir = NULA(Tbl_Firma, 0, "a_fsehir")
        FT.Fatura_Baslik.Satici_Tel = NULA(Tbl_Firma, 0, "a_ftel")
        FT.Fatura_Baslik.Satici_Ulke = NULA(Tbl_Firma, 0, "a_ulke")
        FT.Fatura_Baslik.Satici_VergiDairesi = NULA(Tbl_Firma, 0, "a_fvd")
        FT.Fatura_Baslik.Satici_WebSite = ""

        Sql = ""
        ' The customer is the a_cari_id of the document header; the INNER join on tbl_ULKE needs
        ' the customer's country to exist.
        Sql = "SELECT Cari.a_adi, Cari.a_eadres AS a_adres, Cari.a_ekapino AS a_kapino, Cari.a_eilce, Cari.a_vd,"
        Sql &= " Cari.a_etel as a_ftel, Cari.a_efax as a_ffax, Cari.a_esehir as a_fsehir, "
        Sql &= " Cari.a_eemail as a_femail, Cari.a_eweb as a_fweb, tbl_ULKE.a_adi AS a_ulke, Cari.a_epkod as a_fpkod, Cari.a_vn,"
        Sql &= " Cari.a_efat,Cari.a_tckimlik"
        Sql = Sql & " FROM " & KUL.tfrm & "cari AS Cari INNER JOIN"
        Sql &= " tbl_ULKE ON Cari.a_eulke = tbl_ULKE.a_id"
        Sql = Sql & " WHERE Cari.a_id=" & NULN(Tbl_Stk, 0, "a_cari_id")
        Tbl_Cari = SQL_TABLO(Sql, "T")

        ' For E-FATURA, the customer's a_efat picks the profile: 1 gives TEMELFATURA, 2 gives
        ' TICARIFATURA. Any other value leaves Fatura_Turu as it already was on FT. Every other
        ' sending type uses TEMELFATURA.
        If gonderimTuru = "E-FATURA" Then
            Select Case NULN(Tbl_Cari, 0, "a_efat")
                Case 1
                    FT.Fatura_Baslik.Fatura_Turu = "TEMELFATURA"
                Case 2
                    FT.Fatura_Baslik.Fatura_Turu = "TICARIFATURA"
            End Select
        Else
            FT.Fatura_Baslik.Fatura_Turu = "TEMELFATURA"
        End If
        FT.Fatura_Baslik.Musteri_Adi = NULA(Tbl_Cari, 0, "a_adi")
        FT.Fatura_Baslik.Musteri_Adres = NULA(Tbl_Cari, 0, "a_adres")
        FT.Fatura_Baslik.Musteri_Eposta = NULA(Tbl_Cari, 0, "a_femail")
        FT.Fatura_Baslik.Musteri_Fax = NULA(Tbl_Cari, 0, "a_ffax")
        FT.Fatura_Baslik.Musteri_Ilce = NULA(Tbl_Cari, 0, "a_eilce")
        FT.Fatura_Baslik.Musteri_KapiNo = NULA(Tbl_Cari, 0, "a_kapino")
        FT.Fatura_Baslik.Musteri_PostaKod = NULA(Tbl_Cari, 0, "a_fpkod")
        FT.Fatura_Baslik.Musteri_Sehir = NULA(Tbl_Cari, 0, "a_fsehir")
        FT.Fatura_Baslik.Musteri_Tel = NULA(Tbl_Cari, 0, "a_ftel")
        FT.Fatura_Baslik.Musteri_Ulke = NULA(Tbl_Cari, 0, "a_ulke")
        FT.Fatura_Baslik.Musteri_VergiDairesi = NULA(Tbl_Cari, 0, "a_vd")
        FT.Fatura_Baslik.Musteri_TCKN = NULA(Tbl_Cari, 0, "a_tckimlik")
        FT.Fatura_Baslik.Musteri_VergiNo = NULA(Tbl_Cari, 0, "a_vn")
        FT.Fatura_Baslik.Musteri_WebSite = NULA(Tbl_Cari, 0, "a_fweb")

        Sql = ""
        ' Lists the distinct source documents of the invoice's detail rows. a_tur is reported as 0
        ' when a row's own type equals the invoice type, meaning the row was entered on the
        ' invoice itself; otherwise it is the type of the document it came from.
        Sql &= " select case when D.a_tur!=D.a_fattur then D.a_tur else 0 end a_tur,M.a_bno,M.a_tarih "
        Sql = Sql & " from " & KUL.tper & "stkhdet D INNER JOIN " & KUL.tper & "stkhmas M ON M.a_tur=D.a_tur and M.a_id=D.a_id"
        Sql = Sql & " where D.a_fattur=" & FT.Fatura_Baslik.Fatura_TSET_Turu & " and D.a_fatid=" & FT.Fatura_Baslik.Fatura_TSET_ID
        Sql &= " group by D.a_fattur,D.a_fatid,D.a_tur,D.a_id,M.a_tur,M.a_id,M.a_tarih,M.a_bno"

        Tbl_Irs = SQL_TABLO_2005(Sql)
        ' Both arrays are sized to the row count; with no rows, ReDim to −1 yields empty arrays.
        ReDim FT.Fatura_Baslik.Fat_IrsNo(Tbl_Irs.Rows.Count - 1)
        ReDim FT.Fatura_Baslik.Fat_IrsTarihi(Tbl_Irs.Rows.Count - 1)

        ' Each result row fills the same index in both arrays, so number and date stay paired by
        ' position.
        For I As Integer = 0 To Tbl_Irs.Rows.Count - 1
            If NULN(Tbl_Irs, I, "a_tur") = 0 Then '  a_tur= a_fattur ise o tur değildir irsaliye tur sadece
                FT.Fatura_Baslik.Fat_TSetBelgeNo = NULA(Tbl_Irs, I, "a_bno")  'TSET ve fatura ayni belge no olur 
                FT.Fatura_Baslik.Fat_IrsNo(I) = FT.Fatura_Baslik.Fat_No
                FT.Fatura_Baslik.Fat_IrsTarihi(I) = FT.Fatura_Baslik.Fat_Tarih

            Else
                FT.Fatura_Baslik.Fat_IrsNo(I) = NULA(Tbl_Irs, I, "a_bno")
                FT.Fatura_Baslik.Fat_IrsTarihi(I) = NULA(Tbl_Irs, I, "a_tarih")
            End If
        Next

        ' A single withholding summary row is added only when both the withheld amount and its
        ' rate are nonzero. Its base is the withheld amount plus the document's total VAT.
        If NULD(Tbl_Stk, 0, "a_kdvtevtut") <> 0 And NULD(Tbl_Stk, 0, "a_kdvtevora") <> 0 Then
            VM = New X_EFatura.Veri_KdvBilgisi()

            VM.Kdv_Adlari = "KDV TEVKİFAT"
            VM.Kdv_Oranlari = NULD(Tbl_Stk, 0, "a_kdvtevora")
            VM.Kdv_Tutarlari = kurus(NULD(Tbl_Stk, 0, "a_kdvtevtut") / FT.Fatura_Baslik.Fat_DovizKuru, 5)
            VM.Kdv_VergiKodlari = "9015"
            VM.Kdvsiz_Tutarlari = kurus((NULD(Tbl_Stk, 0, "a_kdvtevtut") + NULD(Tbl_Stk, 0, "a_kdvtop")) / FT.Fatura_Baslik.Fat_DovizKuru, 5)
            VM.Kdv_OzelMatrahAdi = ""
            VM.Kdv_OzelMatrahKodu = ""
            FT.Kdv_Satirlari.Add(VM)
        End If


        ' kdv ozel matrah var ise
        Sql = ""
        ' Groups the invoice's VAT by rate and special-base code and name, giving one summary row
        ' per pair. The base excludes VAT and a_oivt from each line total.
        Sql = "SELECT  stkhdet.a_kdv, SUM( ISNULL(stkhdet.a_kdvtut,0)) AS a_kdvtut, SUM( ISNULL(stkhdet.a_tutar,0) -  ISNULL(stkhdet.a_kdvtut,0) -  ISNULL(stkhdet.a_oivt,0)) AS a_kdvsiztutar, "
        Sql &= "  ISNULL(tbl_ozelmatrah.a_ekod, '') AS a_ozelmatrahkod, ISNULL(tbl_ozelmatrah.a_adi, '') AS a_ozelmatrahadi"
        Sql = Sql & " FROM " & KUL.tper & "stkhdet AS stkhdet LEFT OUTER JOIN"
        Sql &= "  tbl_ozelmatrah ON stkhdet.a_omtrhid = tbl_ozelmatrah.a_id"
        Sql = Sql & " WHERE stkhdet.a_fatid=" & Idd
        Sql = Sql & " AND stkhdet.a_fattur=" & Tur
        Sql = Sql & " AND stkhdet.a_refsira IS NULL"
        Sql = Sql & " GROUP BY  stkhdet.a_kdv, tbl_ozelmatrah.a_ekod, tbl_ozelmatrah.a_adi"
        Tbl_KDV = SQL_TABLO(Sql, "T")

        For I As Integer = 0 To Tbl_KDV.Rows.Count - 1
            VM = New X_EFatura.Veri_KdvBilgisi()
            VM.Kdv_Adlari = "KDV "
            ' A row with a special base carries its code in the name, e.g. "KDV (Özel Matrah Kodu:
            ' X)"; otherwise the name is "KDV ".
            If NULA(Tbl_KDV, I, "a_ozelmatrahkod") <> "" Then
                VM.Kdv_Adlari = "KDV " & "(Özel Matrah Kodu: " & NULA(Tbl_KDV, I, "a_ozelmatrahkod") & ")"
            End If
            VM.Kdv_Oranlari = NULD(Tbl_KDV, I, "a_kdv")
            VM.Kdv_Tutarlari = kurus(NULD(Tbl_KDV, I, "a_kdvtut") / FT.Fatura_Baslik.Fat_DovizKuru, 5)
            VM.Kdv_VergiKodlari = "0015"
            VM.Kdvsiz_Tutarlari = kurus(NULD(Tbl_KDV, I, "a_kdvsiztutar") / FT.Fatura_Baslik.Fat_DovizKuru, 5)
            VM.Kdv_OzelMatrahAdi = NULA(Tbl_KDV, I, "a_ozelmatrahadi")
            VM.Kdv_OzelMatrahKodu = NULA(Tbl_KDV, I, "a_ozelmatrahkod")
            FT.Kdv_Satirlari.Add(VM)
        Next

        Sql = ""
        ' 2019 e göre kdvsiz tutar degisti 
        Sql = "SELECT a_oivy, SUM(a_oivt) AS a_oivt, SUM(a_kdvtut) AS a_kdvtut, SUM( ISNULL(a_tutar,0) -  ISNULL(a_kdvtut,0) -  ISNULL(a_oivt,0)) AS a_kdvsiztutar"
        Sql = Sql & " FROM " & KUL.tper & "stkhdet"
        Sql = Sql & " WHERE a_fatid=" & Idd
        Sql = Sql & " AND a_fattur=" & Tur
        Sql = Sql & " AND a_refsira IS NULL"
        Sql = Sql & " GROUP BY a_oivy"
        Tbl_KDV = SQL_TABLO(Sql, "T")

        For I As Integer = 0 To Tbl_KDV.Rows.Count - 1
            If NULD(Tbl_KDV, I, "a_oivy") <> 0 Then
                VM = New X_EFatura.Veri_KdvBilgisi()

                VM.Kdv_Adlari = "Ö.İLETİŞİM V"
                VM.Kdv_Oranlari = NULD(Tbl_KDV, I, "a_oivy")
                VM.Kdv_Tutarlari = kurus(NULD(Tbl_KDV, I, "a_oivt") / FT.Fatura_Baslik.Fat_DovizKuru, 5)
                VM.Kdv_VergiKodlari = "4080"
                VM.Kdvsiz_Tutarlari = kurus(NULD(Tbl_KDV, I, "a_kdvsiztutar") / FT.Fatura_Baslik.Fat_DovizKuru, 5)
                VM.Kdv_OzelMatrahAdi = ""
                VM.Kdv_OzelMatrahKodu = ""
                FT.Kdv_Satirlari.Add(VM)
            End If
        Next


        Sql = ""
        ' Groups ÖTV by the stock card's ÖTV code and rate. The INNER joins drop lines whose stock
        ' or ÖTV record is missing, and rows with an empty code are skipped. Unlike the sections
        ' above, these amounts are copied as stored, with no division by the rate.
        Sql = "SELECT SUM(StkhDet.a_otvtut) AS a_kdvtut,  Otv.a_kod, StkhDet.a_otv, Otv.a_adi,"
        Sql &= " SUM(ISNULL(StkhDet.a_tutar,0) - ISNULL(StkhDet.a_kdvtut,0)- ISNULL(StkhDet.a_oivt,0)- ISNULL(StkhDet.a_otvtut,0) ) AS a_kdvsiztutar"
        Sql = Sql & " FROM " & KUL.tper & "stkhdet AS StkhDet INNER JOIN"
        Sql = Sql & " " & KUL.tfrm & "stok AS Stok ON StkhDet.a_stok_id = Stok.a_id INNER JOIN"
        Sql = Sql & " " & KUL.tfrm & "otv AS Otv ON Stok.a_otvid = Otv.a_id"
        Sql = Sql & " WHERE StkhDet.a_fatid=" & Idd
        Sql = Sql & " AND StkhDet.a_fattur=" & Tur
        Sql = Sql & " AND StkhDet.a_refsira IS NULL"
        Sql = Sql & " GROUP BY Otv.a_kod, StkhDet.a_otv, Otv.a_adi"
        Tbl_KDV = SQL_TABLO(Sql, "T")


        For I As Integer = 0 To Tbl_KDV.Rows.Count - 1
            If NULA(Tbl_KDV, I, "a_kod") <> "" Then
                VM = New X_EFatura.Veri_KdvBilgisi()
                VM.Kdv_Adlari = NULA(Tbl_KDV, I, "a_adi")
                VM.Kdv_Oranlari = NULD(Tbl_KDV, I, "a_otv")
                VM.Kdv_Tutarlari = NULD(Tbl_KDV, I, "a_kdvtut")
                VM.Kdv_VergiKodlari = NULA(Tbl_KDV, I, "a_kod")
                VM.Kdvsiz_Tutarlari = NULD(Tbl_KDV, I, "a_kdvsiztutar")
                VM.Kdv_OzelMatrahAdi = ""
                VM.Kdv_OzelMatrahKodu = ""
                FT.Kdv_Satirlari.Add(VM)
            End If
        Next

        ' One item per unit, VAT rate, stock, unit price, line type, special base and name. For
        ' line type 10 the price is taken as VAT-inclusive and reduced: 118 at 18% becomes 118 /
        ' 1.18 = 100 (a_kdvsizfiy); a_sbrmfiy stays the stored price the breakdowns below match.
        Sql = ""
        Sql = "SELECT StokEbrm.a_kod as a_brm, SUM(StkhDet.a_sbrmmik) as a_sbrmmik, SUM(StkhDet.a_isktut) as a_isktut,Stok.a_kod,  "
        Sql &= " Stok.a_id, ISNULL(Men.a_kod,'') AS MENKOD , ISNULL(Men.a_adi,'') AS MENSEI , ISNULL(Stok.a_cpa,'') AS CPA  , ISNULL(Stok.a_gtip,'') AS GTIP ,"
        Sql &= " SUM(ISNULL(StkhDet.a_kdvtut,0)) as a_kdvtut, SUM(ISNULL(StkhDet.a_tutar,0)) as a_tutar, StkhDet.a_kdv, SUM(ISNULL(StkhDet.a_otvtut,0)) as a_otvtut,"
        Sql &= " SUM(StkhDet.a_oivt) as a_oivt,StkhDet.a_sbrmfiy,StkhDet.a_omtrhid, StkhDet.a_omtrhoran,"
        Sql &= " CASE StkhDet.a_tur WHEN 10 THEN StkhDet.a_sbrmfiy / (1 + (StkhDet.a_kdv / 100 ) )  ELSE StkhDet.a_sbrmfiy END AS a_kdvsizfiy ,"
        ' a_fstoktur 0 takes the item name from the stock card; any other value uses the line's
        ' own description. The GROUP BY below must list the same column, since every selected
        ' non-aggregate has to be grouped.
        If NULN(Tbl_Firma, 0, "a_fstoktur") = 0 Then
            Sql &= " Stok.a_adi"
        Else
            Sql &= " StkhDet.a_ack as a_adi"
        End If
        Sql = Sql & " FROM " & KUL.tper & "stkhdet AS StkhDet INNER JOIN"
        Sql = Sql & " " & KUL.tfrm & "stokebrm AS StokEbrm ON StkhDet.a_sbrm = StokEbrm.a_brm  LEFT OUTER JOIN"
        Sql = Sql & " " & KUL.tfrm & "stok AS Stok ON StkhDet.a_stok_id = Stok.a_id"
        Sql &= " LEFT JOIN tbl_Stok_Mensei AS MEN ON Men.a_id = Stok.a_mensei "
        Sql = Sql & " WHERE StkhDet.a_fatid=" & Idd
        Sql = Sql & " AND StkhDet.a_fattur=" & Tur
        Sql = Sql & " AND StkhDet.a_refsira IS NULL"
        Sql = Sql & " GROUP BY StokEbrm.a_kod, StkhDet.a_kdv,Stok.a_kod,  Stok.a_id,StkhDet.a_sbrmfiy,StkhDet.a_tur,StkhDet.a_omtrhid,StkhDet.a_omtrhoran,"
        If NULN(Tbl_Firma, 0, "a_fstoktur") = 0 Then
            Sql &= " Stok.a_adi"
        Else
            Sql &= " StkhDet.a_ack"
        End If
        Sql &= ", Men.a_kod , Men.a_adi , Stok.a_cpa , Stok.a_gtip "
        Tbl_Det = SQL_TABLO(Sql, "T")
        ' IskontoYuzdesi is recalculated per line; PaketSatirlari receives the export rows
        ' matching the current line's stock id.
        Dim IskontoYuzdesi As Double
        Dim PaketSatirlari() As DataRow

        For I As Integer = 0 To Tbl_Det.Rows.Count - 1
            KL = New X_EFatura.Veri_MalHizmet()
            KL.Fatura_KalemKod = NULA(Tbl_Det, I, "a_kod")
            KL.Fatura_KalemAdi = NULA(Tbl_Det, I, "a_adi")
            ' Unit price uses the VAT-exclusive a_kdvsizfiy from the query, converted by the
            ' header rate.
            KL.Fatura_KalemBirimFiyat = kurus(NULD(Tbl_Det, I, "a_kdvsizfiy") / FT.Fatura_Baslik.Fatura_DovizKuru, 5)
            KL.Fatura_KalemBirimKod = NULA(Tbl_Det, I, "a_brm")
            KL.Fatura_KalemEFatID = NULN(Tbl_Det, I, "a_id")
            KL.Fatura_MenseiKod = NULA(Tbl_Det, I, "MENKOD")
            KL.Fatura_MenseiAdi = NULA(Tbl_Det, I, "MENSEI")
            KL.Fatura_CpaKod = NULA(Tbl_Det, I, "CPA")
            KL.Fatura_GtipKod = NULA(Tbl_Det, I, "GTIP")
            ' A nonzero special-base id marks the whole invoice with OzelMatrah = 1 and looks up
            ' the base's name and code. Lines without one get empty names and zero id and rate, so
            ' no line carries stale values.
            If NULN(Tbl_Det, I, "a_omtrhid") <> 0 Then
                Dim Tbl_ozelmatrah As DataTable
                FT.Fatura_Baslik.OzelMatrah = 1
                Tbl_ozelmatrah = SQL_TABLO("SELECT a_ekod, a_adi FROM tbl_ozelmatrah WHERE a_id=" & NULN(Tbl_Det, I, "a_omtrhid"), "R")
                KL.Fatura_OzelMatrahId = NULN(Tbl_Det, I, "a_omtrhid")
                KL.Fatura_OzelMatrahOran = NULN(Tbl_Det, I, "a_omtrhoran")
                KL.Fat_OzelMatrahAdi = NULA(Tbl_ozelmatrah, 0, "a_adi")
                KL.Fat_OzelMatrahKod = NULA(Tbl_ozelmatrah, 0, "a_ekod")
            Else
                KL.Fat_OzelMatrahAdi = ""
                KL.Fat_OzelMatrahKod = ""
                KL.Fatura_OzelMatrahId = 0
                KL.Fatura_OzelMatrahOran = 0
            End If
            KL.Fatura_KalemIskTutar = kurus(NULD(Tbl_Det, I, "a_isktut") / FT.Fatura_Baslik.Fatura_DovizKuru, 5)
            KL.Fatura_KalemKdvOran = NULD(Tbl_Det, I, "a_kdv")
            KL.Fatura_KalemKdvTutar = kurus(NULD(Tbl_Det, I, "a_kdvtut") / FT.Fatura_Baslik.Fatura_DovizKuru, 5)
            KL.Fatura_KalemMiktar = NULD(Tbl_Det, I, "a_sbrmmik")
            ' Sequence numbers are 1-based, while the tax breakdown rows refer to the same line by
            ' the 0-based I.
            KL.Fatura_KalemSiraNo = (I + 1)

            KL.Fatura_KalemToplam = kurus(NULD(Tbl_Det, I, "a_tutar") / FT.Fatura_Baslik.Fatura_DovizKuru, 5)

            ' Discounted unit price: line total plus discount, minus VAT, ÖTV and a_oivt, divided
            ' by quantity. For example, (108 + 10 − 18 − 0 − 0) / 4 = 25.
            KL.Fatura_KalemIskontoluBirimFiyat = kurus(((KL.Fatura_KalemToplam + KL.Fatura_KalemIskTutar) - KL.Fatura_KalemKdvTutar - NULD(Tbl_Det, I, "a_otvtut") - NULD(Tbl_Det, I, "a_oivt")) / KL.Fatura_KalemMiktar, 5)
            ' KdvsizTutar is the net after discount; AraTutar on the next line adds the discount
            ' back. Their difference is therefore the line discount.
            KL.Fatura_KalemKdvsizTutar = kurus(KL.Fatura_KalemToplam - KL.Fatura_KalemKdvTutar - NULD(Tbl_Det, I, "a_otvtut") - NULD(Tbl_Det, I, "a_oivt"), 5)
            KL.Fatura_KalemAraTutar = kurus((KL.Fatura_KalemToplam - KL.Fatura_KalemKdvTutar) + KL.Fatura_KalemIskTutar - NULD(Tbl_Det, I, "a_otvtut") - NULD(Tbl_Det, I, "a_oivt"), 5)
            KL.Fatura_KalemTopKDV = kurus((NULD(Tbl_Det, I, "a_kdvtut") + NULD(Tbl_Det, I, "a_otvtut")) / FT.Fatura_Baslik.Fatura_DovizKuru, 5)
            ' Discount as a share of the pre-discount amount. For example, AraTutar 100 and
            ' KdvsizTutar 90 give (100 − 90) × 100 / 100 = 10, stored as rate 0.1.
            IskontoYuzdesi = kurus(((KL.Fatura_KalemAraTutar - KL.Fatura_KalemKdvsizTutar) * 100) / KL.Fatura_KalemAraTutar, 5)
            KL.Fatura_KalemIskOran = kurus(IskontoYuzdesi / 100, 5)

            ' The line is added before its export fields are set further down.
            FT.Fatura_Satirlari.Add(KL)

            Sql = ""
            ' Re-reads this line's detail rows by stock id and the stored unit price a_sbrmfiy,
            ' the raw price rather than the VAT-exclusive one. Every VAT rate among them produces
            ' one breakdown row for line I.
            Sql = "SELECT Stok.a_id, StkhDet.a_kdv, SUM(ISNULL(StkhDet.a_kdvtut,0)) AS a_kdvtut, SUM(ISNULL(StkhDet.a_tutar,0) - ISNULL(StkhDet.a_kdvtut,0) - ISNULL(StkhDet.a_oivt,0) - ISNULL(StkhDet.a_otvtut,0)) AS a_kdvsiztutar"
            Sql = Sql & " FROM " & KUL.tper & "stkhdet as StkhDet LEFT OUTER JOIN"
            Sql = Sql & " " & KUL.tfrm & "stok AS Stok ON StkhDet.a_stok_id = Stok.a_id "
            Sql = Sql & " WHERE StkhDet.a_fatid=" & Idd
            Sql = Sql & " AND StkhDet.a_fattur=" & Tur
            Sql = Sql & " AND StkhDet.a_stok_id=" & NULD(Tbl_Det, I, "a_id")
            Sql = Sql & " AND StkhDet.a_sbrmfiy =" & NULD(Tbl_Det, I, "a_sbrmfiy")
            Sql = Sql & " GROUP BY Stok.a_id,StkhDet.a_kdv"
            Tbl_KDV = SQL_TABLO(Sql, "T")

            For J As Integer = 0 To Tbl_KDV.Rows.Count - 1
                VMM = New X_EFatura.Veri_MalHizmetKdvBilgisi()
                VMM.Kdv_Adlari = "KDV"
                VMM.Kdv_StokIDSira = I
                VMM.Kdv_Oranlari = NULD(Tbl_KDV, J, "a_kdv")
                VMM.Kdv_Tutarlari = kurus(NULD(Tbl_KDV, J, "a_kdvtut") / FT.Fatura_Baslik.Fat_DovizKuru, 5)
                VMM.Kdv_VergiKodlari = "0015"
                VMM.Kdvsiz_Tutarlari = kurus(NULD(Tbl_KDV, J, "a_kdvsiztutar") / FT.Fatura_Baslik.Fat_DovizKuru, 5)
                VMM.Kdv_StokIDleri = NULN(Tbl_KDV, J, "a_id")
                FT.MalHizmetKdv_Satirlari_Ekle(VMM)

                ' When the document has withholding, each VAT breakdown row gets a paired
                ' withholding row. Its amount is the row's VAT times a_kdvtevora / 100; for
                ' example, VAT 18 at rate 50 gives 9.
                If NULD(Tbl_Stk, 0, "a_kdvtevtut") <> 0 And NULD(Tbl_Stk, 0, "a_kdvtevora") <> 0 Then
                    VMM = New X_EFatura.Veri_MalHizmetKdvBilgisi()
                    VMM.Kdv_Adlari = "KDV TEVKİFAT"
                    VMM.Kdv_StokIDSira = I
                    VMM.Kdv_Oranlari = NULD(Tbl_Stk, 0, "a_kdvtevora")
                    VMM.Kdv_Tutarlari = kurus(NULD(Tbl_KDV, J, "a_kdvtut") * NULD(Tbl_Stk, 0, "a_kdvtevora") / 100 / FT.Fatura_Baslik.Fat_DovizKuru, 5)
                    VMM.Kdv_VergiKodlari = "9015"
                    VMM.Kdvsiz_Tutarlari = kurus(NULD(Tbl_KDV, J, "a_kdvsiztutar") / FT.Fatura_Baslik.Fat_DovizKuru, 5)
                    VMM.Kdv_StokIDleri = NULN(Tbl_KDV, J, "a_id")
                    FT.MalHizmetKdv_Satirlari_Ekle(VMM)
                End If
            Next

            Sql = ""
            ' a_oivt for this line's stock and price, grouped by its rate; groups with rate 0 add
            ' nothing.
            Sql = "SELECT a_oivy, SUM(ISNULL(a_oivt,0)) AS a_kdvtut, SUM(ISNULL(a_tutar,0)- ISNULL(a_kdvtut,0) - ISNULL(a_oivt,0)) AS a_kdvsiztutar"
            Sql = Sql & " FROM " & KUL.tper & "stkhdet"
            Sql = Sql & " WHERE a_fatid=" & Idd
            Sql = Sql & " AND a_fattur=" & Tur
            Sql = Sql & " AND a_stok_id=" & NULD(Tbl_Det, I, "a_id")
            Sql = Sql & " AND a_sbrmfiy =" & NULD(Tbl_Det, I, "a_sbrmfiy")
            Sql = Sql & " GROUP BY a_oivy"
            Tbl_KDV = SQL_TABLO(Sql, "T")

            For J As Integer = 0 To Tbl_KDV.Rows.Count - 1
                If NULD(Tbl_KDV, J, "a_oivy") <> 0 Then
                    VMM = New X_EFatura.Veri_MalHizmetKdvBilgisi()
                    VMM.Kdv_Adlari = "Ö.İLETİŞİM V"
                    VMM.Kdv_StokIDSira = I
                    VMM.Kdv_Oranlari = NULD(Tbl_KDV, J, "a_oivy")
                    VMM.Kdv_Tutarlari = kurus(NULD(Tbl_KDV, J, "a_kdvtut") / FT.Fatura_Baslik.Fat_DovizKuru, 5)
                    VMM.Kdv_VergiKodlari = "4080"
                    VMM.Kdvsiz_Tutarlari = kurus(NULD(Tbl_KDV, J, "a_kdvsiztutar") / FT.Fatura_Baslik.Fat_DovizKuru, 5)
                    ' Here the stock id comes from the grouped line itself, since this query
                    ' returns no a_id column.
                    VMM.Kdv_StokIDleri = NULD(Tbl_Det, I, "a_id")
                    FT.MalHizmetKdv_Satirlari_Ekle(VMM)
                End If
            Next


            Sql = ""
            ' ÖTV breakdown for this line. The LEFT joins keep rows without an ÖTV record, and the
            ' empty-code check below drops them. Amounts are copied without dividing by the rate.
            Sql = "SELECT Stok.a_id, SUM(ISNULL(StkhDet.a_otvtut,0)) AS a_kdvtut, SUM(ISNULL(StkhDet.a_tutar,0) - ISNULL(StkhDet.a_kdvtut,0) - ISNULL(StkhDet.a_oivt,0) - ISNULL(StkhDet.a_otvtut,0) ) AS a_kdvsiztutar, Otv.a_kod, StkhDet.a_otv, Otv.a_adi"
            Sql = Sql & " FROM " & KUL.tper & "stkhdet AS StkhDet LEFT OUTER JOIN"
            Sql = Sql & " " & KUL.tfrm & "stok AS Stok ON StkhDet.a_stok_id = Stok.a_id LEFT OUTER JOIN"
            Sql = Sql & " " & KUL.tfrm & "otv AS Otv ON Stok.a_otvid = Otv.a_id"
            Sql = Sql & " WHERE StkhDet.a_fatid=" & Idd
            Sql = Sql & " AND StkhDet.a_fattur=" & Tur
            Sql = Sql & " AND StkhDet.a_stok_id=" & NULD(Tbl_Det, I, "a_id")
            Sql = Sql & " AND StkhDet.a_sbrmfiy = " & NULD(Tbl_Det, I, "a_sbrmfiy") & vbNewLine
            Sql = Sql & " GROUP BY Stok.a_id, Otv.a_kod, StkhDet.a_otv, Otv.a_adi"
            Tbl_KDV = SQL_TABLO(Sql, "T")

            For J As Integer = 0 To Tbl_KDV.Rows.Count - 1
                If NULA(Tbl_KDV, J, "a_kod") <> "" Then
                    VMM = New X_EFatura.Veri_MalHizmetKdvBilgisi()
                    VMM.Kdv_StokIDSira = I
                    VMM.Kdv_Adlari = NULA(Tbl_KDV, J, "a_adi")
                    VMM.Kdv_Oranlari = NULD(Tbl_KDV, J, "a_otv")
                    VMM.Kdv_Tutarlari = NULD(Tbl_KDV, J, "a_kdvtut")
                    VMM.Kdv_VergiKodlari = NULA(Tbl_KDV, J, "a_kod")
                    VMM.Kdvsiz_Tutarlari = NULD(Tbl_KDV, J, "a_kdvsiztutar")
                    VMM.Kdv_StokIDleri = NULN(Tbl_KDV, J, "a_id")
                    FT.MalHizmetKdv_Satirlari_Ekle(VMM)
                End If
            Next

            ' Export fields come from the first package row whose a_stok_id equals this line's
            ' stock id; later matches for the same stock are not read.
            If NULN(Tbl_Stk, 0, "a_yurtdisi") = 1 Then
                PaketSatirlari = Tbl_Ihracat.Select("a_stok_id=" & NULD(Tbl_Det, I, "a_id"))
                KL.Fat_IhracatTeslim = PaketSatirlari(0)("a_paketteslim")
                KL.Fat_IhracatOdeme = PaketSatirlari(0)("a_paketodemeid")
                KL.Fat_IhracatKabCinsi = PaketSatirlari(0)("a_kod")
                KL.Fat_IhracatKabNo = PaketSatirlari(0)("a_paketno")
                KL.Fat_IhracatKabMarka = PaketSatirlari(0)("a_paketmarka")
                KL.Fat_IhracatGonderim = PaketSatirlari(0)("a_paketgonderim")
                KL.Fat_IhracatGonderimDet = PaketSatirlari(0)("a_paketgonderimdet")
                KL.Fat_IhracatGTIP = PaketSatirlari(0)("a_gtipno")
                ' The package count goes through Val, so a text value becomes a number.
                KL.Fat_IhracatPaketAdet = Val(PaketSatirlari(0)("a_paketadet"))
            End If
        Next
    End Sub

End Class
