Imports System.Data.Common
Imports System.Globalization
Imports System.Threading
Imports System.Xml.Linq

''' <summary>The returns screen Iade: the search of issued invoices, a return of a sale paid in cash and by card
''' (its e-archive invoice cancelled at the izibiz stand-in, the payments refunded) and a return refused when the
''' cancel fails. Sales are saved with the program's invoice, voucher and e-document classes as Tahsilat does.</summary>
Public Class IadeTests
    Implements IDisposable

    Private Const CARI As Integer = 9601, KOD As String = "87654321972"

    Public Sub New()
        Dim kultur As New CultureInfo("tr-TR")
        kultur.NumberFormat.NumberDecimalSeparator = "."
        kultur.NumberFormat.NumberGroupSeparator = ","
        Thread.CurrentThread.CurrentCulture = kultur
        ' Under Mono My.Settings reads the runner's .config: the settings come from this assembly's.
        Dim ayar = Global.JetPosMn.My.MySettings.Default
        For Each ad In {"JetPosMn_izibiz_login_AuthenticationWS", "JetPosMn_izibiz_efatura_EFaturaOIB", "JetPosMn_izibiz_earsiv_EFaturaArchive"}
            ayar(ad) = Ayar_Oku(ad)
        Next
        SQL_SAGLAYICI = Ayar_Oku("SQL_Saglayici")
        B_SQL = Ayar_Oku("B_SQL")
        KUL.tfrm = "tbl_001_"
        KUL.tper = "tbl_001_01_"
        KUL.FIRMA = 1
        KUL.KOD = 1
        SUBE_LOCAL = 1
        DEPO_LOCAL = 1
        LKASA1 = 1
        EntegreFirma = Val(VT_BILGI("tbl_efirma", "a_id", "a_entegrefirma", KUL.FIRMA))
        EntegreKul = VT_BILGI("tbl_efirma", "a_id", "a_entegrekul", KUL.FIRMA)
        EntegreSifre = VT_BILGI("tbl_efirma", "a_id", "a_entegresifre", KUL.FIRMA)
        SQL_KOS("DELETE FROM " & KUL.tfrm & "cari WHERE a_id = " & CARI)
        Yaz("INSERT INTO " & KUL.tfrm & "cari (a_id, a_kod, a_adi, a_fgsm, a_tckimlik, a_vn, a_efat, a_efatkontrol, a_eemail, a_eadres, a_esehir)" &
            " VALUES (@p0, @p1, N'Veli Kaya', '05321112233', @p1, '', 0, 2, 'veli@ornek.test', N'Atatürk Cad.', N'ANKARA')", CARI, KOD)
    End Sub

    Private Shared Function Ayar_Oku(ByVal ad As String) As String
        Dim config = XDocument.Load(AppDomain.CurrentDomain.SetupInformation.ConfigurationFile)
        Return config.Root.<applicationSettings>.<JetPosMn.My.MySettings>.<setting>.Where(Function(a) a.@name = ad).<value>.Value
    End Function

    ' Under Mono the first web service client puts System.Web's configuration in place of this assembly's .config for
    ' the whole domain; it is put back after each test so that the tests after these still read their .config.
    Private Shared ReadOnly Yapilandirma As Object = GetType(Configuration.ConfigurationManager).GetProperty("ConfigurationSystem",
        Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).GetValue(Nothing)

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        GetType(Configuration.ConfigurationManager).GetMethod("ChangeConfigurationSystem", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).Invoke(Nothing, {Yapilandirma})
    End Sub

    Private Shared Sub Yaz(ByVal sql As String, ByVal ParamArray degerler() As Object)
        Using con As DbConnection = SQL_Fabrika().CreateConnection()
            con.ConnectionString = B_SQL
            con.Open()
            Using cmd As DbCommand = con.CreateCommand()
                cmd.CommandText = sql
                For i As Integer = 0 To degerler.Length - 1
                    Dim p As DbParameter = cmd.CreateParameter()
                    p.ParameterName = "@p" & i
                    p.Value = degerler(i)
                    cmd.Parameters.Add(p)
                Next
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>A payment linked to the invoice, as Tahsilat.6 links it.</summary>
    Private Shared Sub Kapat(ByVal fid As Long, ByVal sira As Integer, ByVal evrak As String, ByVal refid As Long, ByVal etur As Integer, ByVal eid As Long, ByVal tutar As Double)
        Yaz("INSERT INTO " & KUL.tper & "faturakapat (a_ftur, a_fid, a_sira, a_evrak, a_refid, a_etur, a_eid, a_cstur, a_masterid, a_cihazid, a_tarih, a_ack, a_tutar)" &
            " VALUES (10, @p0, @p1, @p2, @p3, @p4, @p5, '', 0, 0, @p6, N'Tahsilat', @p7)", fid, sira, evrak, refid, etur, eid, Date.Today, tutar)
    End Sub

    ''' <summary>Sells 2 x 65.00 (18% VAT) to the customer as Tahsilat's Onayla saves it: the approved invoice, 30.00 in cash
    ''' and 100.00 by card (bank 2, 3 instalments) linked to it, and its e-document (gonderim "E-ARŞİV" or "E-FATURA")
    ''' sent to the izibiz stand-in and recorded. Returns the invoice id and, in bno, the document number.</summary>
    Private Shared Function Satis_Yap(ByVal cari As Long, ByVal gonderim As String, ByRef bno As String) As Long
        Dim F As New X_Fatura
        With F.Fatura_Baslik
            .Fatura_Turu = 10 : .Acik_Kapali = "A" : .Cari_Id = cari : .Cikti_Turu = "E" : .Depo_Id = DEPO_LOCAL : .Doviz_Kuru = 1
            .Irsaliye_Tarihi = TTAR.TARIH : .Islem_Yeri = "FATURA" : .Islem_Yeri_Tur = 10 : .Kapama_Turu = 1 : .Sube_Id = SUBE_LOCAL
            .Tarihi = TTAR.TARIH : .Vade_Tarihi = TTAR.TARIH : .Bloke = 9 : .RiskLimit_Kontrol = 1 : .CUser = KUL.KOD
        End With
        F.Fatura_Satir_Ekle(New X_Fatura.Veri_Detay With {.Stok_Id = 3, .Satir_Islem_Birim_Miktari = 2, .Satir_Islem_Birim_Fiyati = 65, .Fatura_Fiyat = 65,
            .Satir_Kdv_Orani = 18, .Satir_Islem_Birimi = "ADET", .Satir_Aciklamasi = "Bulaşık Deterjanı", .Satir_Doviz_Kuru = 1, .Depo_Id = DEPO_LOCAL,
            .Satir_Durum_Tarihi = TTAR.TARIH, .Fatura_Cikti = "E", .Bloke = 9})
        Dim fid As Long = F.Fatura_Ekle()
        Assert.True(fid > 0, F.Hata_text)
        Assert.True(F.Fatura_Onayla(), F.Hata_text)

        Dim DK As New XKasa_Dekontlari With {.V00_TurAdi = "Kasa Tahsilat Fişi", .V01_Cari_Id = cari, .V01_Kasa_Id = LKASA1, .V04_RefId = cari,
            .V05_Tarihi = TTAR.TARIH, .V05_VadeTarihi = TTAR.TARIH, .V06_Aciklama = "Satış", .V07_Tutar = 30, .V08_IslemYeri = "KASA", .V12_Dovkur = 1,
            .V13_Dovtut = 30, .V15_SubeId = SUBE_LOCAL, .V20_CUser = KUL.KOD}
        Kapat(fid, 1, "Kasa Tahsil", LKASA1, 29, DK.Dekont_Ekle(29), 30)
        Dim BK As New XBanka_Dekontlari With {.V00_TurAdi = "Kredi Kartı Satış Bankaya Yatan", .V01_Cari_Id = cari, .V01_Banka_Id = 2, .V04_RefId = cari,
            .V05_TahsilTarihi = TTAR.TARIH, .V05_Tarihi = TTAR.TARIH, .V05_VadeTarihi = TTAR.TARIH, .V06_Aciklama = "Satış", .V07_Tutar = 100,
            .V08_IslemYeri = "BANKA", .V12_Dovkur = 1, .V13_Dovtut = 100, .V15_SubeId = SUBE_LOCAL, .V16_Cekim_Turu = "Taksit", .V17_Cekim_Taksit = 3,
            .V18_Bloke = 1, .v26_CUser = KUL.KOD}
        Dim kk As DataTable = SQL_TABLO("SELECT a_id, a_mebla FROM " & KUL.tper & "nakitgc WHERE a_tur = 65 AND a_kkt_mas = " & BK.Dekont_Ekle(65))
        Kapat(fid, 2, "Banka Tahsil", 2, 65, NULN(kk, 0, "a_id"), NULD(kk, 0, "a_mebla"))

        Dim firma As DataTable = SQL_TABLO("SELECT a_fvn, a_adi, a_entegrefirma, a_entegrekul, a_entegresifre, a_sfatyol FROM tbl_firma INNER JOIN tbl_efirma ON tbl_firma.a_id = tbl_efirma.a_id WHERE tbl_firma.a_id = 1")
        Dim musteri As DataTable = SQL_TABLO("SELECT a_adi, a_vn, a_tckimlik, a_eemail, a_eadres, a_esehir FROM " & KUL.tfrm & "cari WHERE a_id = " & cari)
        Dim FT As New X_EFatura
        With FT.Fatura_Baslik
            .Entegrasyon_FirmaID = NULN(firma, 0, "a_entegrefirma") : .Entegrasyon_KullaniciAdi = NULA(firma, 0, "a_entegrekul")
            .Entegrasyon_Sifre = NULA(firma, 0, "a_entegresifre") : .Entegrasyon_XmlYol = NULA(firma, 0, "a_sfatyol")
            .Fatura_Tarihi = TTAR.TARIH : .Fatura_Saati = "10:00:00" : .Fatura_TSET_Turu = 10 : .Fatura_TSET_ID = fid : .Fatura_Dovizi = "TRY" : .Fatura_DovizKuru = 1
            .Fatura_KdvToplamTutar = 19.83 : .Fatura_GenelTutar = 130 : .Fatura_GenelTutarTefikatli = 130 : .Fatura_ToplamTutar = 110.17 : .Fatura_AraToplamTutar = 110.17
            .Satici_VergiNo = NULA(firma, 0, "a_fvn") : .Satici_Adi = NULA(firma, 0, "a_adi")
            .Musteri_Adi = NULA(musteri, 0, "a_adi") : .Musteri_TCKN = NULA(musteri, 0, "a_tckimlik") : .Musteri_VergiNo = NULA(musteri, 0, "a_vn")
            .Musteri_Eposta = NULA(musteri, 0, "a_eemail") : .Musteri_Adres = NULA(musteri, 0, "a_eadres") : .Musteri_Sehir = NULA(musteri, 0, "a_esehir")
        End With
        Dim cevap As String = ""
        Assert.NotEqual("", FT.Fatura_XLM_Olustur(1, gonderim, cevap, "", ""))
        bno = FT.Fatura_Baslik.Fatura_BelgeNo
        Return fid
    End Function

    ''' <summary>The invoice ids the returns screen lists.</summary>
    Private Shared Function Listelenen(ByVal f As Iade) As Long()
        Return Enumerable.Range(0, f.DGV1.Rows.Count).Select(Function(i) NULN(f.DGV1, i, "a_id")).ToArray()
    End Function

    ''' <summary>The return invoice made from sale fid.</summary>
    Private Shared Function Iade_Faturasi(ByVal fid As Long) As DataTable
        Return SQL_TABLO("SELECT a_id, a_cari_id, a_tuttop, a_kdvtop, a_kesin FROM " & KUL.tper & "stkcmas WHERE a_tur = 12 AND a_kod LIKE '10|" & fid & "|%'")
    End Function

    Private Shared Function Durum(ByVal fid As Long) As Long
        Return NULN(SQL_TABLO("SELECT a_durum FROM " & KUL.tfrm & "efaturalar WHERE a_tsettur = 10 AND a_tsetid = " & fid), 0, "a_durum")
    End Function

    <Fact>
    Public Sub Iade_faturalari_musteriyle_ya_da_belge_noyla_bulur()
        Dim bno As String = "", bno2 As String = ""
        Dim fid As Long = Satis_Yap(CARI, "E-ARŞİV", bno)
        Dim iptal As Long = Satis_Yap(CARI, "E-ARŞİV", bno2)
        SQL_KOS("UPDATE " & KUL.tfrm & "efaturalar SET a_durum = 201 WHERE a_tsettur = 10 AND a_tsetid = " & iptal)

        Dim f As New Iade
        f.Show()
        Using y As New MkutuYanit("Tamam")
            Tikla(f.Button1)
            Assert.Equal({"Lütfen Müşteri veya Fatura Numarası Giriniz"}, y.Mesajlar.ToArray())
        End Using

        ' The customer's code and Enter; a cancelled invoice is not listed.
        f.txtCari.Text = KOD
        GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f.txtCari, {New KeyPressEventArgs(ChrW(Keys.Return))})
        Tikla(f.Button1)
        Assert.Contains(fid, Listelenen(f))
        Assert.DoesNotContain(iptal, Listelenen(f))
        Dim i As Integer = Array.IndexOf(Listelenen(f), fid)
        Assert.Equal({bno, "Veli Kaya", "05321112233", "130"}, {NULA(f.DGV1, i, "a_bno"), NULA(f.DGV1, i, "a_adi"), CStr(f.DGV1.GridControl1.Rows(i).Cells(5).Value), CStr(NULD(f.DGV1, i, "a_tuttop"))})

        ' The customer picked on the customer screen, and the document number alone.
        Using y As New FormYanit(Of Musteri)(Sub(m)
                                                   m.TextBox1.Text = "Veli Kay"
                                                   Tikla(m.Button2)
                                               End Sub)
            Tikla(f.Label27)
        End Using
        Assert.Equal("Veli Kaya", f.txtCari.Text)
        Tikla(f.Button1)
        Assert.Contains(fid, Listelenen(f))
        f.txtCari.Text = ""
        f.txtBelgeNo.Text = bno
        Tikla(f.Button1)
        Assert.Equal({fid}, Listelenen(f))
    End Sub

    <Fact>
    Public Sub Satilan_fatura_iade_edilir_nakit_ve_kart_odemesi_geri_verilir()
        Dim bno As String = ""
        Dim fid As Long = Satis_Yap(CARI, "E-ARŞİV", bno)
        Dim uid As String = NULA(SQL_TABLO("SELECT a_uid FROM " & KUL.tfrm & "efaturalar WHERE a_tsettur = 10 AND a_tsetid = " & fid), 0, "a_uid")

        Dim f As New Iade
        f.Show()
        f.txtBelgeNo.Text = bno
        Tikla(f.Button1)
        Using y As New MkutuYanit(XL_Evet)
            Cift_Tikla(f.DGV1, 0)
            Assert.Single(y.Mesajlar)
        End Using
        Assert.True(f.IsDisposed)

        ' Cancelled at izibiz and here.
        Dim IZ As New IzibizEFatura
        IZ.login(EntegreKul, EntegreSifre)
        Assert.Equal("201", IZ.getEarchiveStatus(uid)(0))
        IZ.logout()
        Assert.Equal(201L, Durum(fid))

        ' The return invoice: same customer and totals, approved (back into stock).
        Dim iade As DataTable = Iade_Faturasi(fid)
        Assert.Equal(1, iade.Rows.Count)
        Dim iid As Long = NULN(iade, 0, "a_id")
        Assert.Equal({CStr(CARI), "130", "1"}, {NULA(iade, 0, "a_cari_id"), CStr(NULD(iade, 0, "a_tuttop")), NULA(iade, 0, "a_kesin")})
        Assert.Equal({"G|2"}, SQL_TABLO("SELECT a_gc, a_mik FROM " & KUL.tper & "stkhdet WHERE a_tur = 12 AND a_id = " & iid).Rows.Cast(Of DataRow).Select(Function(r) r("a_gc") & "|" & CDbl(r("a_mik"))).ToArray())

        ' Each payment refunded the way it came: cash out of the same desk, the card amount from the same bank.
        Dim odeme As DataTable = SQL_TABLO("SELECT K.a_sira, K.a_etur, K.a_tutar, N.a_gc, N.a_kasa_id, N.a_banka_id, N.a_mebla, N.a_cari_id FROM " & KUL.tper & "faturakapat K" &
                                           " INNER JOIN " & KUL.tper & "nakitgc N ON K.a_etur = N.a_tur AND K.a_eid = N.a_id WHERE K.a_ftur = 12 AND K.a_fid = " & iid & " ORDER BY K.a_sira")
        Assert.Equal({"1|30|30|C|1|0|30|" & CARI, "2|74|100|C|0|2|100|" & CARI},
                     Enumerable.Range(0, odeme.Rows.Count).Select(Function(i) String.Join("|", NULN(odeme, i, "a_sira"), NULN(odeme, i, "a_etur"), NULD(odeme, i, "a_tutar"),
                         NULA(odeme, i, "a_gc"), NULN(odeme, i, "a_kasa_id"), NULN(odeme, i, "a_banka_id"), NULD(odeme, i, "a_mebla"), NULN(odeme, i, "a_cari_id"))).ToArray())

        ' No longer offered for return.
        f = New Iade
        f.Show()
        f.txtBelgeNo.Text = bno
        Tikla(f.Button1)
        Assert.Empty(Listelenen(f))
    End Sub

    <Fact>
    Public Sub Iptal_edilemeyen_fatura_iade_edilmez()
        ' An e-invoice is no e-archive invoice: izibiz has nothing to cancel.
        Dim bno As String = ""
        Dim fid As Long = Satis_Yap(2, "E-FATURA", bno)
        Dim f As New Iade
        f.Show()
        f.txtBelgeNo.Text = bno
        Tikla(f.Button1)
        Using y As New MkutuYanit(XL_Evet, "Tamam")
            Cift_Tikla(f.DGV1, 0)
            Assert.Equal(2, y.Mesajlar.Count)
            Assert.StartsWith(bno & " belge numaralı fatura iptal edilemedi.", y.Mesajlar(1))
        End Using
        ' Nor does a refused login cancel anything.
        EntegreSifre = "yanlis"
        Using y As New MkutuYanit(XL_Evet, "Tamam")
            Cift_Tikla(f.DGV1, 0)
            Assert.Equal("İzibize bağlanılamadı", y.Mesajlar(1))
        End Using

        Assert.False(f.IsDisposed)
        Assert.Equal(0L, Durum(fid))
        Assert.Equal(0, Iade_Faturasi(fid).Rows.Count)
        Assert.Equal({fid}, Listelenen(f))
    End Sub
End Class
