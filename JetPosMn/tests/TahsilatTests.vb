Imports System.Reflection
Imports System.Runtime.ExceptionServices

''' <summary>The payment screen's jobs, taken through its own handlers from the sales screen's payment button on
''' a sale of scanned lines; its dialogs (MKUTU, Kartlar, the e-document viewer) answered while they are open.</summary>
Public Class TahsilatTests
    Inherits Baslangic

    ''' <summary>Raises a control's event the way a key or focus change does (On&lt;Event&gt;).</summary>
    Private Shared Sub Olay(ByVal c As Control, ByVal ad As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(ad, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {e})
    End Sub

    ''' <summary>Clicks etiket, which opens the Kartlar picker, and picks the row of id there; an id it doesn't
    ''' list closes the picker without a choice.</summary>
    Private Shared Sub Sec(ByVal etiket As Control, ByVal id As Long)
        Using New FormYanit(Of Kartlar)(Sub(K)
                                            Dim R = K.DGV1.Rows.Cast(Of DataGridViewRow).FirstOrDefault(Function(x) CLng(x.Cells("a_id").Value) = id)
                                            If R Is Nothing Then
                                                Tikla(K.Button3)
                                            Else
                                                K.DGV1.GridControl1.CurrentCell = R.Cells("a_adi")
                                                Tikla(K.Button2)
                                            End If
                                        End Sub)
            Tikla(etiket)
        End Using
    End Sub

    ''' <summary>Types an amount into a box and leaves it.</summary>
    Private Shared Sub Gir(ByVal kutu As Tsayi, ByVal deger As String)
        kutu.TextBox1.Text = deger
        Olay(kutu.TextBox1, "OnLostFocus", EventArgs.Empty)
    End Sub

    Private Shared Function Tutar(ByVal metin As String) As Double
        Return Val(V_SIL(metin))
    End Function

    ''' <summary>Takes the payment of S through its payment button: betik works the payment screen once it is open;
    ''' if it leaves the screen open, the screen is left through its exit.</summary>
    Private Shared Sub Tahsilatta(ByVal S As Satis, ByVal betik As Action(Of Tahsilat))
        Dim hata As ExceptionDispatchInfo = Nothing
        ' From the screen's message queue, so that the dialogs its steps open are answered.
        Using New FormYanit(Of Tahsilat)(Sub(T) T.BeginInvoke(Sub()
                                                                  Try
                                                                      betik(T)
                                                                  Catch ex As Exception
                                                                      hata = ExceptionDispatchInfo.Capture(ex)
                                                                  End Try
                                                                  If T.Visible Then Tikla(T.Label15)
                                                              End Sub))
            Tikla(S.SimpleButton2)
        End Using
        If hata IsNot Nothing Then hata.Throw()
    End Sub

    ''' <summary>A customer of the test's own with no sales yet (a person, not an e-invoice user).</summary>
    Private Sub Musteri_Hazirla(ByVal cari As Long, Optional ByVal grup As String = "GENEL")
        Yaz("DELETE FROM " & KUL.tfrm & "efaturalar WHERE a_tsettur = 10 AND a_tsetid IN (SELECT a_id FROM " & KUL.tper & "stkcmas WHERE a_tur = 10 AND a_cari_id = @p0)", cari)
        Yaz("DELETE FROM " & KUL.tper & "faturakapat WHERE a_fid IN (SELECT a_id FROM " & KUL.tper & "stkcmas WHERE a_tur = 10 AND a_cari_id = @p0)", cari)
        Yaz("DELETE FROM " & KUL.tper & "nakitgc WHERE a_ref_id = @p0", cari)
        For Each t As String In {"stkhdet", "stkhmas", "stkcdet", "stkcmas"}
            Yaz("DELETE FROM " & KUL.tper & t & " WHERE a_cari_id = @p0", cari)
        Next
        Yaz("DELETE FROM " & KUL.tfrm & "cari WHERE a_id = @p0", cari)
        Yaz("INSERT INTO " & KUL.tfrm & "cari (a_id, a_kod, a_adi, a_tckimlik, a_vn, a_hgrp, a_fsehir, a_fulke, a_esehir, a_eulke, a_bakiye, a_bakiyetur, a_efat, a_efatkontrol)" &
            " VALUES (@p0, N'10000000078', N'Mehmet Kaya', N'10000000078', N'', @p1, N'ANKARA', 217, N'ANKARA', 217, 12.5, N'B', 0, 2)", cari, grup)
    End Sub

    <Fact>
    Public Sub Nakit_TL_yazilan_tutar_banknot_kalani_ode_ve_satir_silme()
        ' Bread 10 and cheese 180: 190.00.
        Using S As Satis = Satis_Hazirla(1, "STK001", "STK002"), y As New MkutuYanit(XL_Hayir, XL_Evet)
            Tahsilatta(S,
                Sub(T)
                    Assert.Equal(190, Tutar(T.L_Kalan.Text))
                    T.Tsayi1.TextBox1.Text = "50"
                    Tikla(T.Label4)
                    Assert.Equal(" TL Tahsilat" & "     50.00" & "         1" & "    50.00" & Space(19) & "0", T.ListBox1.Items(0))
                    Assert.Equal(0, T.Tsayi1.D_Deger)
                    ' The banknote panel adds a note's value.
                    Tikla(T.Label6)
                    Assert.True(T.FlyoutPanel1.Visible)
                    Tikla(T.pcbLira20)
                    Tikla(T.btnPcbVazgec)
                    Assert.False(T.FlyoutPanel1.Visible)
                    Assert.Equal(70, Tutar(T.L_Odenen.Text))
                    Assert.Equal(120, Tutar(T.L_Kalan.Text))

                    ' Pay the rest: the remaining amount becomes a third line.
                    Tikla(T.Label8)
                    Assert.Equal(3, T.ListBox1.Items.Count)
                    Assert.Equal(120, Val(T.ListBox1.Items(2).ToString.Substring(12, 10)))
                    Assert.Equal(0, Tutar(T.L_Kalan.Text))

                    ' A line is removed only when the question is answered yes.
                    T.ListBox1.SelectedIndex = 1
                    Tikla(T.ListBox1)
                    Assert.Equal(3, T.ListBox1.Items.Count)
                    Tikla(T.ListBox1)
                    Assert.Equal(2, T.ListBox1.Items.Count)
                    Assert.Equal(20, Tutar(T.L_Kalan.Text))
                    Assert.StartsWith("20.00 TL Tahsilat", y.Mesajlar.Last)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub Doviz_secilen_paranin_gunun_kuruyla_kalani_oder()
        Using S As Satis = Satis_Hazirla(1, "STK001", "STK002")
            Tahsilatta(S,
                Sub(T)
                    Sec(T.Label16, 2)
                    Assert.Equal(2L, T.Label16.Tag)
                    Assert.Equal("EUR Tahsilatı [F9]", T.Label16.Text)

                    ' 190 TL at 35.30 is 5.38 EUR, which is 189.91 TL: 0.09 is still to pay.
                    Tikla(T.Label8)
                    Dim satir As String = T.ListBox1.Items(0)
                    Assert.Equal("EUR Tahsilat", satir.Substring(0, 12))
                    Assert.Equal(5.38, Val(satir.Substring(12, 10)))
                    Assert.Equal(35.3, Val(satir.Substring(22, 10)))
                    Assert.Equal(189.91, Val(satir.Substring(32, 9)))
                    Assert.Equal(2, Val(satir.Substring(41, 20)))
                    Assert.Equal(0.09, Tutar(T.L_Kalan.Text))

                    ' Closing the picker without a choice keeps the currency.
                    Sec(T.Label16, 99)
                    Assert.Equal(2L, T.Label16.Tag)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub Kredi_karti_banka_taksit_kalani_ode_ve_sinir()
        ' The coffee machine's 90 EUR is 3,177.00 TL, with bread 3,187.00.
        Using S As Satis = Satis_Hazirla(1, "STK004", "STK001"), y As New MkutuYanit("Tamam", "Tamam")
            Tahsilatta(S,
                Sub(T)
                    Assert.Equal(1, T.Label27.Tag)
                    Assert.Equal("Ziraat Bankası POS", T.Label27.Text)
                    Sec(T.Label27, 2)
                    Assert.Equal(2L, T.Label27.Tag)
                    Sec(T.Label59, 6)
                    Assert.Equal(6L, T.Label59.Tag)
                    Assert.Equal("6 TK", T.Label59.Text)

                    ' More than the invoice is refused and cleared; the whole amount is taken.
                    Gir(T.Tsayi4, "3200")
                    Assert.Equal(0, T.Tsayi4.D_Deger)
                    Assert.Equal("Fatura Tutarından Büyük Kredi Kartı İşlemi Giremezsiniz", y.Mesajlar.Single)
                    Gir(T.Tsayi4, "3187")
                    Assert.Equal(3187, T.Tsayi4.D_Deger)
                    Assert.Equal(0, Tutar(T.L_Kalan.Text))

                    ' Once something is paid, the second slot may take no more than what remains.
                    Gir(T.Tsayi4, "600")
                    Sec(T.Label46, 1)
                    Gir(T.Tsayi9, "3000")
                    Assert.Equal(0, T.Tsayi9.D_Deger)
                    Assert.Equal("Kalan Ödeme Tutarından Büyük Kredi Kartı İşlemi Giremezsiniz", y.Mesajlar.Last)
                    Tikla(T.Label12)
                    Assert.Equal(2587, T.Tsayi9.D_Deger)
                    Assert.Equal(0, Tutar(T.L_Kalan.Text))
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub Indirim_yuzde_artis_hedef_toplam_ve_musteri_grubu()
        Using S As Satis = Satis_Hazirla(1, "STK001", "STK002")
            Tahsilatta(S,
                Sub(T)
                    ' 10 and 180 less 10 % a line (rounded up to the cent): 171.00, so 19 off.
                    Gir(T.Tsayi11, "10")
                    Assert.Equal(19, T.Tsayi7.D_Deger)
                    Assert.Equal(0, T.Tsayi11.D_Deger)
                    Assert.Equal(171, Tutar(T.L_Tutar.Text))

                    ' "+%" makes it a surcharge.
                    T.Tsayi11.TextBox1.Text = "5"
                    Tikla(T.Label53)
                    Assert.Equal(-5, T.Tsayi11.D_Deger)
                    Olay(T.Tsayi11.TextBox1, "OnLostFocus", EventArgs.Empty)
                    Assert.Equal(199.5, Tutar(T.L_Tutar.Text))

                    ' A target total replaces the discount.
                    Gir(T.Tsayi8, "150")
                    Assert.Equal(40, T.Tsayi7.D_Deger)
                    Assert.Equal(150, Tutar(T.L_Tutar.Text))
                    Assert.Equal(150, Tutar(T.L_Kalan.Text))
                End Sub)
        End Using

        ' A customer of a discounted group gets the group's rate when the screen opens.
        Musteri_Hazirla(9301, "PERSONEL")
        Using S As Satis = Satis_Hazirla(9301, "STK001", "STK002")
            Tahsilatta(S,
                Sub(T)
                    Assert.Equal(19, T.Tsayi7.D_Deger)
                    Assert.Equal(171, Tutar(T.L_Kalan.Text))
                    Assert.Equal("12.50 (B)", T.Lbl_CariBakiye.Text)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub Nakit_siniri_karti_saymaz_gunun_nakdini_sayar()
        Musteri_Hazirla(9313)
        ' 4,000.00 in cash from the customer earlier today (its closing row tied to no invoice of these tests).
        Yaz("DELETE FROM " & KUL.tper & "faturakapat WHERE a_ftur = 0 AND a_fid = 9313")
        Dim DK As New XKasa_Dekontlari With {.V01_Kasa_Id = LKASA1, .V04_RefId = 9313, .V05_Tarihi = TTAR.TARIH, .V05_VadeTarihi = TTAR.TARIH, .V07_Tutar = 4000, .V13_Dovtut = 4000}
        Yaz("INSERT INTO " & KUL.tper & "faturakapat (a_ftur, a_fid, a_sira, a_etur, a_eid, a_tutar) VALUES (0, 9313, 1, 29, @p0, 4000)", DK.Dekont_Ekle(29))

        ' 3,187.00 with 600.00 by card: 2,587.00 in cash and today's 4,000.00 stay under 7,000.00, so Onayla runs.
        ' 9,531.00 with 3,000.00 by card: 6,531.00 in cash is under the limit alone, not with today's cash.
        For Each durum In {Tuple.Create({"STK004", "STK001"}, "600", "2587 TL Daha Tahsilat Yapılmalı."),
                           Tuple.Create({"STK004", "STK004", "STK004"}, "3000", "Mehmet Kaya bugün 4000 Türk Lirası satış yapılmıştır.")}
            Using S As Satis = Satis_Hazirla(9313, durum.Item1), y As New MkutuYanit("Tamam")
                Tahsilatta(S,
                    Sub(T)
                        Gir(T.Tsayi4, durum.Item2)
                        Tikla(T.Label14)
                        Assert.StartsWith(durum.Item3, y.Mesajlar.Single)
                    End Sub)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub Yetkiler_kullanicinin_indirim_ve_banka_secimini_acar_kapar()
        Yaz("DELETE FROM jet_yetki_user WHERE a_userid IN (9302, 9303)")
        Yaz("INSERT INTO jet_yetki_user (a_userid, a_indir, a_topdeg, a_bankasec) VALUES (9302, 0, 0, 0), (9303, 0, 1, 1)")
        KUL.KOD = 9302
        Using S As Satis = Satis_Hazirla(1, "STK001")
            Tahsilatta(S,
                Sub(T)
                    Assert.False(T.Tsayi7.Enabled Or T.Tsayi8.Enabled Or T.Tsayi11.Enabled Or T.Label53.Enabled)
                    Assert.False(T.Label27.Enabled Or T.Label46.Enabled)
                End Sub)
        End Using
        KUL.KOD = 9303
        Using S As Satis = Satis_Hazirla(1, "STK001")
            Tahsilatta(S,
                Sub(T)
                    Assert.True(T.Tsayi7.Enabled And T.Tsayi8.Enabled And T.Tsayi11.Enabled And T.Label53.Enabled)
                    Assert.True(T.Label27.Enabled And T.Label46.Enabled)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub Onayla_eksik_odemeyi_reddeder_sonra_faturayi_dekontlari_ve_baglari_kaydeder()
        Musteri_Hazirla(9310)
        ' 3,187.00 brought down to 3,100.00; 600 by card in 3 instalments, the rest in cash; the sales person chosen.
        Using S As Satis = Satis_Hazirla(9310, "STK004", "STK001"), y As New MkutuYanit("Tamam", XL_Evet),
              g As New FormYanit(Of EFaturaGoster)(Sub(f) f.Close())
            Tahsilatta(S,
                Sub(T)
                    Sec(T.Label50, 1)
                    Gir(T.Tsayi8, "3100")
                    Sec(T.Label27, 2)
                    Sec(T.Label59, 3)
                    Gir(T.Tsayi4, "600")

                    Tikla(T.Label14)
                    Assert.Equal("2500 TL Daha Tahsilat Yapılmalı.", y.Mesajlar.Single)
                    Assert.True(T.Visible)
                    Assert.Equal(0, Sayi("SELECT COUNT(*) FROM " & KUL.tper & "stkcmas WHERE a_cari_id = 9310"))

                    ' 4,000.00 in cash: 1,500.00 change, confirmed.
                    T.Tsayi1.TextBox1.Text = "4000"
                    Tikla(T.Label4)
                    Tikla(T.Label14)
                    Assert.Equal("1500 TL Para Üstü Verilmeli.", y.Mesajlar(1))
                    Assert.Equal("1", T.Tag)
                End Sub)
            ' The sale is done: the sales screen is empty for the next customer.
            Assert.Equal(0, S.XGrid1.RowCount)
            Assert.Equal("0", S.Label6.Tag)
        End Using

        Dim fid As Long = Sayi("SELECT a_id FROM " & KUL.tper & "stkhmas WHERE a_tur = 10 AND a_cari_id = 9310")
        Assert.Equal(3100, Math.Round(Sayi("SELECT a_tuttop FROM " & KUL.tper & "stkcmas WHERE a_tur = 10 AND a_id = @p0", fid)))
        Assert.Equal(1, Sayi("SELECT a_personel FROM " & KUL.tper & "stkcmas WHERE a_tur = 10 AND a_id = @p0", fid))
        ' The general discount's rate, written into the sales lines, is on both invoice lines.
        Assert.Equal(2, Sayi("SELECT COUNT(*) FROM " & KUL.tper & "stkcdet WHERE a_tur = 10 AND a_id = @p0 AND a_gsisko = @p1", fid, Math.Round(87 * 100 / 3187, 4)))
        Assert.Equal(2, Sayi("SELECT COUNT(*) FROM " & KUL.tper & "stkhdet WHERE a_tur = 10 AND a_id = @p0", fid))
        ' The cash voucher keeps what stays in the till; the card one is in 3 instalments at bank 2.
        Assert.Equal(2500, Sayi("SELECT a_mebla FROM " & KUL.tper & "nakitgc WHERE a_tur = 29 AND a_ref_id = 9310 AND a_kasa_id = 1"))
        Assert.Equal(600, Sayi("SELECT a_mebla FROM " & KUL.tper & "nakitgc WHERE a_tur = 65 AND a_ref_id = 9310 AND a_banka_id = 2 AND a_tektal = N'Taksit' AND a_taksay = 3"))
        Assert.Equal(2500, Sayi("SELECT a_tutar FROM " & KUL.tper & "faturakapat WHERE a_ftur = 10 AND a_fid = @p0 AND a_etur = 29 AND a_sira = 1", fid))
        Assert.Equal(600, Sayi("SELECT a_tutar FROM " & KUL.tper & "faturakapat WHERE a_ftur = 10 AND a_fid = @p0 AND a_etur = 65 AND a_sira = 2", fid))
        Assert.Equal(1, Sayi("SELECT COUNT(*) FROM " & KUL.tfrm & "efaturalar WHERE a_tsettur = 10 AND a_tsetid = @p0 AND a_unvan = N'Mehmet Kaya'", fid))
    End Sub

    <Fact>
    Public Sub Onayla_e_belge_gitmezse_fatura_dekont_ve_baglari_geri_alir()
        Musteri_Hazirla(9311)
        EntegreFirma = 0
        Using S As Satis = Satis_Hazirla(9311, "STK002", "STK001")
            Tahsilatta(S,
                Sub(T)
                    Gir(T.Tsayi4, "150")
                    ' F9 pays the rest in cash and confirms.
                    Olay(T, "OnKeyDown", New KeyEventArgs(Keys.F9))
                    Assert.Equal("0", T.Tag)
                    Assert.False(T.Visible)
                End Sub)
            ' The sale stays on the sales screen; nothing of it is left in the database.
            Assert.Equal(2, S.XGrid1.RowCount)
        End Using
        Assert.Equal(0, Sayi("SELECT COUNT(*) FROM " & KUL.tper & "stkcmas WHERE a_cari_id = 9311"))
        Assert.Equal(0, Sayi("SELECT COUNT(*) FROM " & KUL.tper & "stkhmas WHERE a_cari_id = 9311"))
        Assert.Equal(0, Sayi("SELECT COUNT(*) FROM " & KUL.tper & "nakitgc WHERE a_ref_id = 9311"))
        Assert.Equal(0, Sayi("SELECT COUNT(*) FROM " & KUL.tper & "faturakapat WHERE a_ftur = 10 AND a_fid NOT IN (SELECT a_id FROM " & KUL.tper & "stkcmas WHERE a_tur = 10)"))

        ' The screen as a return: a type 12 invoice refunded in cash (30) and to the card (74) is undone the same way.
        Musteri_Hazirla(9312)
        Using S As Satis = Satis_Hazirla(9312, "STK002", "STK001")
            Tahsilatta(S,
                Sub(T)
                    T.FormTur = "IADE"
                    Gir(T.Tsayi4, "150")
                    Olay(T, "OnKeyDown", New KeyEventArgs(Keys.F9))
                    Assert.Equal("0", T.Tag)
                End Sub)
        End Using
        Assert.Equal(0, Sayi("SELECT COUNT(*) FROM " & KUL.tper & "stkcmas WHERE a_cari_id = 9312"))
        Assert.Equal(0, Sayi("SELECT COUNT(*) FROM " & KUL.tper & "nakitgc WHERE a_ref_id = 9312"))
        Assert.Equal(0, Sayi("SELECT COUNT(*) FROM " & KUL.tper & "faturakapat WHERE a_ftur = 12 AND a_fid NOT IN (SELECT a_id FROM " & KUL.tper & "stkcmas WHERE a_tur = 12)"))
    End Sub
End Class
