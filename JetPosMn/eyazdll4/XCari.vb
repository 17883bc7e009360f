' Customer account classes: the company's cari cards and the customer account vouchers.
Namespace XCari

    ''' <summary>A customer card (the company's cari table).</summary>
    Public Class Cari_Kartlar
        ''' <summary>
        ''' The code that Kayit_Ekle looks up in a_kod when Kod_Kontrol is set; a match on any other
        ''' card makes the insert fail.
        ''' </summary>
        Public Cari_Hesap_Kodu As String = ""
        Public Cari_Hesap_Adi As String = ""
        Public Vergi_Dairesi As String = ""
        Public Vergi_Numarasi As String = ""
        Public Kimlik_TC_Kimlik_Nosu As String = ""
        Public Fatura_Adresi_Eposta As String = ""
        Public Fatura_Adresi_Gsm As String = ""
        ''' <summary>
        ''' Read back with NULN, so a null a_fulke column loads as a number, not as text.
        ''' </summary>
        Public Fatura_Adres_Ulke_Id As Long
        Public Fatura_Adresi_Sehir As String = ""
        Public Fatura_Adres_1Satiri As String = ""
        Public Hesap_Grubu As String = ""
        Public EFatura As Integer
        ''' <summary>
        ''' Stored in a_efatkontrol, the column X_Fatura.Cari_Efatura reads into an invoice header's
        ''' Efatura when that invoice is written or loaded.
        ''' </summary>
        Public EFaturaKontrol As Integer
        Public EFaturaAdres As String = ""
        Public EFaturaEmail As String = ""
        Public EFaturaTel As String = ""
        Public EFaturaFax As String = ""
        Public EFaturaIlce As String = ""
        Public EFaturaKapino As String = ""
        Public EFaturaPKod As String = ""
        Public EFaturaSehir As String = ""
        Public EFaturaUlke As Long
        Public Musteri_Seviye_Notu As Double
        Public EFaturaWeb As String = ""
        ''' <summary>
        ''' Each public method sets this from its transaction, so it is empty after a success and
        ''' otherwise holds the last failure's message.
        ''' </summary>
        Public Hata_text As String = ""

        Private Const KOLONLAR As String = "a_kod, a_adi, a_vd, a_vn, a_tckimlik, a_femail, a_fgsm, a_fulke, a_fsehir, a_fadres1, a_hgrp, a_efat, a_efatkontrol, a_eadres, a_eemail, a_etel, a_efax, a_eilce, a_ekapino, a_epkod, a_esehir, a_eulke, a_sevnot, a_eweb"

        ''' <summary>
        ''' Boxes the fields in KOLONLAR order so that one array serves both the INSERT and the
        ''' UPDATE parameter list.
        ''' </summary>
        Private Function Degerler() As Object()
            Return {Cari_Hesap_Kodu, Cari_Hesap_Adi, Vergi_Dairesi, Vergi_Numarasi, Kimlik_TC_Kimlik_Nosu, Fatura_Adresi_Eposta,
                    Fatura_Adresi_Gsm, Fatura_Adres_Ulke_Id, Fatura_Adresi_Sehir, Fatura_Adres_1Satiri, Hesap_Grubu, EFatura, EFaturaKontrol,
                    EFaturaAdres, EFaturaEmail, EFaturaTel, EFaturaFax, EFaturaIlce, EFaturaKapino, EFaturaPKod, EFaturaSehir, EFaturaUlke,
                    Musteri_Seviye_Notu, EFaturaWeb}
        End Function

        ''' <summary>Loads card id; False when there is none.</summary>
        Public Function Kayit_Bul_ID(ByVal id As Long) As Boolean
            Dim dt As DataTable = Nothing
            Hata_text = Tx_Yap(Sub(tr) dt = Tx_Tablo(tr, "SELECT " & KOLONLAR & " FROM " & KUL.tfrm & "cari WHERE a_id = @p0", id))
            ' AndAlso keeps dt from being read when the transaction already failed; an empty
            ' result becomes the "not found" message and the fields stay untouched.
            If Hata_text = "" AndAlso dt.Rows.Count = 0 Then Hata_text = id & " nolu cari kart bulunamadı."
            If Hata_text <> "" Then Return False
            ' Fields are overwritten only after a row was found; on any failure the object keeps
            ' its previous values.
            Cari_Hesap_Kodu = NULA(dt, 0, "a_kod") : Cari_Hesap_Adi = NULA(dt, 0, "a_adi") : Vergi_Dairesi = NULA(dt, 0, "a_vd")
            Vergi_Numarasi = NULA(dt, 0, "a_vn") : Kimlik_TC_Kimlik_Nosu = NULA(dt, 0, "a_tckimlik")
            Fatura_Adresi_Eposta = NULA(dt, 0, "a_femail") : Fatura_Adresi_Gsm = NULA(dt, 0, "a_fgsm")
            Fatura_Adres_Ulke_Id = NULN(dt, 0, "a_fulke") : Fatura_Adresi_Sehir = NULA(dt, 0, "a_fsehir")
            Fatura_Adres_1Satiri = NULA(dt, 0, "a_fadres1") : Hesap_Grubu = NULA(dt, 0, "a_hgrp")
            EFatura = NULN(dt, 0, "a_efat") : EFaturaKontrol = NULN(dt, 0, "a_efatkontrol") : EFaturaAdres = NULA(dt, 0, "a_eadres")
            EFaturaEmail = NULA(dt, 0, "a_eemail") : EFaturaTel = NULA(dt, 0, "a_etel") : EFaturaFax = NULA(dt, 0, "a_efax")
            EFaturaIlce = NULA(dt, 0, "a_eilce") : EFaturaKapino = NULA(dt, 0, "a_ekapino") : EFaturaPKod = NULA(dt, 0, "a_epkod")
            EFaturaSehir = NULA(dt, 0, "a_esehir") : EFaturaUlke = NULN(dt, 0, "a_eulke") : Musteri_Seviye_Notu = NULD(dt, 0, "a_sevnot")
            EFaturaWeb = NULA(dt, 0, "a_eweb")
            Return True
        End Function

        ''' <summary>Adds the card and returns its id; 0 on failure. Kod_Kontrol refuses a code (a_kod) that
        ''' another card already has; Mesaj shows the failure in a message box.</summary>
        Public Function Kayit_Ekle(ByVal Mesaj As Boolean, ByVal Kod_Kontrol As Boolean) As Long
            Dim id As Long = 0
            Hata_text = Tx_Yap(Sub(tr)
                                   ' The Throw ends the lambda before the id is computed, so no
                                   ' row is inserted for a duplicate code.
                                   If Kod_Kontrol AndAlso Tx_Tablo(tr, "SELECT a_id FROM " & KUL.tfrm & "cari WHERE a_kod = @p0", Cari_Hesap_Kodu).Rows.Count > 0 Then
                                       Throw New Exception(Cari_Hesap_Kodu & " kodlu cari kart zaten var.")
                                   End If
                                   ' The new id is one past the largest a_id in the table, read
                                   ' inside the same transaction as the insert; for example a
                                   ' largest a_id of 41 gives 42.
                                   id = NULN(Tx_Tablo(tr, "SELECT MAX(a_id) AS EB FROM " & KUL.tfrm & "cari"), 0, "EB") + 1
                                   ' The id is prepended to Degerler so that it lines up with the
                                   ' leading "a_id, " in the column list.
                                   Tx_Ekle(tr, KUL.tfrm & "cari", "a_id, " & KOLONLAR, {CObj(id)}.Concat(Degerler()).ToArray())
                               End Sub)
            If Hata_text = "" Then Return id
            If Mesaj Then MsgBox(Hata_text, MsgBoxStyle.Exclamation)
            ' On failure the caller gets 0 and the reason stays in Hata_text whether or not the
            ' box was shown.
            Return 0
        End Function

        ''' <summary>Writes the fields over card id; False when there is none.</summary>
        Public Function Kayit_Guncelle(ByVal id As Long) As Boolean
            ' Turns each column into "name = @pN", giving "a_kod = @p0" through "a_eweb = @p23";
            ' Trim removes the space left after each comma.
            Dim kolon() As String = KOLONLAR.Split(","c)
            For i As Integer = 0 To kolon.Length - 1
                kolon(i) = kolon(i).Trim() & " = @p" & i
            Next
            Hata_text = Tx_Yap(Sub(tr)
                                   ' The WHERE parameter takes the next index, @p24, which is why
                                   ' id is appended after Degerler; a zero affected-row count is
                                   ' turned into the "not found" error.
                                   If Tx_Kos(tr, "UPDATE " & KUL.tfrm & "cari SET " & String.Join(", ", kolon) & " WHERE a_id = @p" & kolon.Length,
                                             Degerler().Concat({CObj(id)}).ToArray()) = 0 Then Throw New Exception(id & " nolu cari kart bulunamadı.")
                               End Sub)
            Return Hata_text = ""
        End Function
    End Class

    ''' <summary>Customer account vouchers; a card receipt's master voucher (type 23) is kept in nakitgc beside
    ''' its type-65 rows (see XBanka_Dekontlari.Dekont_Ekle).</summary>
    Public Class XCari_Hesap_Dekontlari
        ''' <summary>
        ''' Set by Dekont_Sil; empty after a successful delete.
        ''' </summary>
        Public Hata_text As String = ""

        ''' <summary>
        ''' Removes only the nakitgc rows of exactly this tur and id, so deleting a card receipt's
        ''' type-23 master leaves its type-65 row in place and vice versa.
        ''' </summary>
        Public Function Dekont_Sil(ByVal tur As Long, ByVal id As Long) As Boolean
            Hata_text = Nakit_Sil(tur, id)
            Return Hata_text = ""
        End Function
    End Class
End Namespace
