''' <summary>The customer screen Musteri: search and pick (from the sales screen), a new card with its T.C. number
''' check, an edit, the look-up by ID number and the e-invoice registration check at izibiz or EFYS (stand-ins).</summary>
Public Class MusteriTests
    Inherits Baslangic

    ' Codes of the cards these tests make; gone again before each test.
    Private Shared ReadOnly Kodlar() As String = {"12345678950", "12345678951", "1234567890", "1111111111", "5555555555", "4444444444"}

    Public Sub New()
        LSEHIR = "ANKARA"
        SQL_KOS("DELETE FROM " & KUL.tfrm & "cari WHERE a_kod IN ('" & String.Join("','", Kodlar) & "')")
    End Sub

    Private Shared Function Kart(ByVal kod As String) As DataTable
        Return SQL_TABLO("SELECT a_id, a_adi, a_tckimlik, a_vn, a_vd, a_femail, a_eemail, a_fgsm, a_fsehir, a_fadres1, a_hgrp, a_efat, a_efatkontrol FROM " & KUL.tfrm & "cari WHERE a_kod = '" & kod & "'")
    End Function

    ''' <summary>The new/edit panel as Tahsilat opens it, filled in and saved; uyari is the message box the save
    ''' must show (Nothing: none).</summary>
    Private Shared Function Kaydet(ByVal cid As Long, ByVal kurumsal As Boolean, ByVal kimlik As String, ByVal adi As String, ByVal eposta As String, Optional ByVal uyari As String = Nothing) As Musteri
        Dim f As New Musteri With {.Tur = "YENI", .CID = cid}
        f.Show()
        If kurumsal Then f.rbKurumsal.Checked = True
        f.txtKimlik.Metin.Text = kimlik
        If kurumsal Then f.txtVergiDairesi.Metin.Text = "Kadıköy"
        f.txtAdi.Metin.Text = adi
        f.txtGsm.Metin.Text = "05550000000"
        f.txtEmail.Metin.Text = eposta
        f.txtAdres.Metin.Text = "Cumhuriyet Mah. 1. Sok."
        f.cmbSehir.SelectedValue = "İZMİR"
        f.cmbGrup.Text = "PERSONEL"
        Using y As New MkutuYanit("Tamam")
            Tikla(f.SimpleButton4)
            Assert.Equal(If(uyari Is Nothing, {}, {uyari}), y.Mesajlar.ToArray())
        End Using
        Return f
    End Function

    <Fact>
    Public Sub Yeni_musteri_gecerli_TC_ile_kaydedilir_gecersiz_TC_ve_tek_kelimelik_ad_reddedilir()
        ' A wrong check digit is refused before anything is saved or asked of izibiz.
        Dim f As Musteri = Kaydet(0, False, "12345678951", "Ali Veli", "ali@ornek.test", "Girilen T.C. Kimlik No hatalıdır")
        Assert.True(f.Visible)
        Assert.Equal("", f.Label1.Tag)
        Assert.Equal(0, Kart("12345678951").Rows.Count)
        ' So is a name without a surname.
        f = Kaydet(0, False, "12345678950", "Ali", "ali@ornek.test", "Ad ve Soyad girilmelidir.")
        Assert.True(f.Visible)
        Assert.Equal(0, Kart("12345678950").Rows.Count)

        ' A valid one is saved; not an e-invoice user at izibiz, so a standard (e-archive) customer with the typed e-mail.
        f = Kaydet(0, False, "12345678950", "Ali Veli", "ali@ornek.test")
        Assert.False(f.Visible)
        Dim k As DataTable = Kart("12345678950")
        Assert.Equal(1, k.Rows.Count)
        Assert.Equal(NULN(k, 0, "a_id"), CLng(f.Label1.Tag))
        Assert.Equal("Ali Veli", f.Label1.Text)
        Assert.Equal({"Ali Veli", "12345678950", "", "ali@ornek.test", "05550000000", "İZMİR", "Cumhuriyet Mah. 1. Sok.", "PERSONEL", "2", "2"},
                     {NULA(k, 0, "a_adi"), NULA(k, 0, "a_tckimlik"), NULA(k, 0, "a_vn"), NULA(k, 0, "a_femail"), NULA(k, 0, "a_fgsm"), NULA(k, 0, "a_fsehir"),
                      NULA(k, 0, "a_fadres1"), NULA(k, 0, "a_hgrp"), NULA(k, 0, "a_efat"), NULA(k, 0, "a_efatkontrol")})
    End Sub

    <Fact>
    Public Sub Satista_musteri_adla_aranir_ve_secilir()
        Kaydet(0, False, "12345678950", "Ali Veli", "ali@ornek.test")
        Dim id As Long = NULN(Kart("12345678950"), 0, "a_id")
        Dim S As New Satis
        S.Show()
        ' The search runs as the name is typed; Seç puts the current row on the sale.
        Using y As New FormYanit(Of Musteri)(Sub(m)
                                                   Assert.False(m.pnlYeni.Visible)
                                                   m.TextBox1.Text = "Ali Vel"
                                                   Assert.Equal(1, m.DGV1.Rows.Count)
                                                   ' Rows tall enough for the columns' Arial 12 bold, or Mono draws no text.
                                                   Assert.True(m.DGV1.Rows(0).Height >= m.DGV1.Rows(0).Cells("a_adi").InheritedStyle.Font.Height + 5)
                                                   Tikla(m.Button2)
                                               End Sub)
            Tikla(S.Label6)
        End Using
        Assert.Equal("Ali Veli", S.Label6.Text)
        Assert.Equal(id, CLng(S.Label6.Tag))

        ' By member number with Bul, picked with a double-click; Kapat leaves the sale's customer as it was.
        Using y As New FormYanit(Of Musteri)(Sub(m)
                                                   m.CheckBox1.Checked = False
                                                   m.ComboBox1.SelectedIndex = 1
                                                   m.TextBox1.Text = "98765"
                                                   Assert.Equal(0, m.DGV1.Rows.Count)
                                                   Tikla(m.Button1)
                                                   Assert.Equal(1, m.DGV1.Rows.Count)
                                                   Cift_Tikla(m.DGV1, 0)
                                               End Sub)
            Tikla(S.Label6)
        End Using
        Assert.Equal("Deneme Ticaret A.Ş.", S.Label6.Text)
        Assert.Equal(2L, CLng(S.Label6.Tag))
        Using y As New FormYanit(Of Musteri)(Sub(m) Tikla(m.Button3))
            Tikla(S.Label6)
        End Using
        Assert.Equal(2L, CLng(S.Label6.Tag))
    End Sub

    <Fact>
    Public Sub Musteri_karti_duzenlenir()
        Kaydet(0, False, "12345678950", "Ali Veli", "ali@ornek.test")
        Dim id As Long = NULN(Kart("12345678950"), 0, "a_id")
        Dim f As New Musteri With {.Tur = "YENI", .CID = id}
        f.Show()
        Assert.True(f.rbBireysel.Checked)
        Assert.Equal({"12345678950", "Ali Veli", "ali@ornek.test", "İZMİR", "PERSONEL"},
                     {f.txtKimlik.Metin.Text, f.txtAdi.Metin.Text, f.txtEmail.Metin.Text, f.cmbSehir.Text, f.cmbGrup.Text})
        ' Vazgeç gives back the card being edited.
        Tikla(f.SimpleButton10)
        Assert.Equal(id, CLng(f.Label1.Tag))

        f = Kaydet(id, False, "12345678950", "Ali Veli Yılmaz", "veli@ornek.test")
        Assert.Equal(id, CLng(f.Label1.Tag))
        Dim k As DataTable = Kart("12345678950")
        Assert.Equal(1, k.Rows.Count)
        Assert.Equal({"Ali Veli Yılmaz", "veli@ornek.test"}, {NULA(k, 0, "a_adi"), NULA(k, 0, "a_femail")})

        ' A card with a tax number opens as corporate.
        f = New Musteri With {.Tur = "YENI", .CID = 2}
        f.Show()
        Assert.True(f.rbKurumsal.Checked)
        Assert.True(f.txtVergiDairesi.Visible)
        Assert.Equal("Kadıköy", f.txtVergiDairesi.Metin.Text)
    End Sub

    <Fact>
    Public Sub Kimlik_noyla_kayitli_musteri_bulunur_ve_vazgecte_doner()
        Dim f As New Musteri With {.Tur = "YENI"}
        f.Show()
        f.txtKimlik.Metin.Text = "10000000146"
        f.txtKimlik.Metin.Focus()
        f.txtAdi.Metin.Focus()
        Assert.Equal({"Ahmet Yılmaz", "05320000000", "ahmet@ornek.test", "ANKARA"}, {f.txtAdi.Metin.Text, f.txtGsm.Metin.Text, f.txtEmail.Metin.Text, f.cmbSehir.Text})
        Tikla(f.SimpleButton10)
        Assert.Equal("Ahmet Yılmaz", f.Label1.Text)
        Assert.Equal(1L, CLng(f.Label1.Tag))
    End Sub

    <Fact>
    Public Sub EFatura_kaydi_izibizde_ya_da_EFYSde_bulunursa_etiket_eposta_olur()
        ' Registered at izibiz with a GB and a PK alias: the PK alias becomes the e-mail.
        Kaydet(0, True, "1234567890", "Örnek Mağazacılık Ltd. Şti.", "muhasebe@ornek.test")
        Dim k As DataTable = Kart("1234567890")
        Assert.Equal({"1234567890", "", "Kadıköy", "urn:mail:defaultpk@ornek.test", "1"},
                     {NULA(k, 0, "a_vn"), NULA(k, 0, "a_tckimlik"), NULA(k, 0, "a_vd"), NULA(k, 0, "a_femail"), NULA(k, 0, "a_efatkontrol")})

        ' A PK alias with nothing after its marker is found too.
        Kaydet(0, True, "4444444444", "Son Etiket Ltd. Şti.", "info@sonetiket.test")
        Assert.Equal({"urn:mail:defaultpk", "1"}, {NULA(Kart("4444444444"), 0, "a_femail"), NULA(Kart("4444444444"), 0, "a_efatkontrol")})

        ' Not at izibiz: with EFYSKontrol the connector is asked next.
        EFYSKontrol = True
        Kaydet(0, True, "1111111111", "Örnek Firma A.Ş.", "info@ornekfirma.test")
        k = Kart("1111111111")
        Assert.Equal({"urn:mail:defaultpk@ornekfirma.com.tr", "1"}, {NULA(k, 0, "a_femail"), NULA(k, 0, "a_efatkontrol")})

        ' Registered nowhere: the typed e-mail stays and the customer is standard.
        Kaydet(0, True, "5555555555", "Başka Firma Ltd.", "info@baska.test")
        Assert.Equal({"info@baska.test", "2"}, {NULA(Kart("5555555555"), 0, "a_femail"), NULA(Kart("5555555555"), 0, "a_efatkontrol")})
        SQL_KOS("DELETE FROM " & KUL.tfrm & "cari WHERE a_kod = '5555555555'")

        ' The integrator refusing the login stops the save.
        EntegreSifre = "yanlis"
        Dim f As Musteri = Kaydet(0, True, "5555555555", "Başka Firma Ltd.", "info@baska.test", "Entegratör Firma Kullanıcı Adı ve Şifrenizi Kontrol Ediniz")
        Assert.True(f.Visible)
        Assert.Equal(0, Kart("5555555555").Rows.Count)
    End Sub
End Class
