Imports System.Globalization

''' <summary>The report screen for a day made through the program's own invoice and voucher classes: its
''' grids and totals, a range with nothing in it, the printed report and the receipt list.</summary>
Public Class RaporlarTests
    Inherits Baslangic

    ' A day of its own, so the rows of other tests and runs stay out of the range.
    Private ReadOnly Gun As New Date(2031, 1, 15)

    Private Function Fatura(ByVal tur As Integer, ByVal cari As Long, ByVal ParamArray satirlar()() As Double) As Long
        Dim F As New X_Fatura
        F.Fatura_Baslik.Fatura_Turu = tur
        F.Fatura_Baslik.Cari_Id = cari
        F.Fatura_Baslik.Sube_Id = SUBE_LOCAL
        F.Fatura_Baslik.Tarihi = Gun.ToShortDateString
        F.Fatura_Baslik.Vade_Tarihi = Gun.ToShortDateString
        F.Fatura_Baslik.CUser = KUL.KOD
        For Each s() As Double In satirlar
            F.Fatura_Satir_Ekle(New X_Fatura.Veri_Detay With {.Stok_Id = CLng(s(0)), .Satir_Islem_Birim_Miktari = s(1), .Satir_Islem_Birim_Fiyati = s(2), .Fatura_Fiyat = s(2), .Satir_Kdv_Orani = s(3)})
        Next
        Dim fid As Long = F.Fatura_Ekle()
        Assert.True(fid <> 0 AndAlso F.Fatura_Onayla(), F.Hata_text)
        Return fid
    End Function

    ''' <summary>A cash voucher for invoice tur/fid and its closing row, as the payment screen writes them.</summary>
    Private Sub Kasa(ByVal ftur As Integer, ByVal fid As Long, ByVal dtur As Integer, ByVal tutar As Double, ByVal dovid As Long, ByVal dovtut As Double)
        Dim DK As New XKasa_Dekontlari
        DK.V01_Kasa_Id = LKASA1
        DK.V05_Tarihi = Gun.ToShortDateString
        DK.V05_VadeTarihi = Gun.ToShortDateString
        DK.V07_Tutar = tutar
        DK.V11_Dovid = dovid
        DK.V12_Dovkur = tutar / dovtut
        DK.V13_Dovtut = dovtut
        DK.V15_SubeId = SUBE_LOCAL
        DK.V20_CUser = KUL.KOD
        Dim id As Long = DK.Dekont_Ekle(dtur)
        Assert.True(id <> 0, DK.Hata_text)
        Kapat(ftur, fid, dtur, id, tutar)
    End Sub

    Private Sub Kapat(ByVal ftur As Integer, ByVal fid As Long, ByVal etur As Integer, ByVal eid As Long, ByVal tutar As Double)
        Yaz("INSERT INTO " & KUL.tper & "faturakapat (a_ftur, a_fid, a_sira, a_etur, a_eid, a_tarih, a_tutar)" &
            " SELECT @p0, @p1, COUNT(*) + 1, @p2, @p3, @p4, @p5 FROM " & KUL.tper & "faturakapat WHERE a_ftur = @p0 AND a_fid = @p1",
            ftur, fid, etur, eid, Gun, tutar)
    End Sub

    ''' <summary>The day: a sale paid in TL cash, EUR cash and by card; a sale on account; a return paid back
    ''' in cash.</summary>
    Private Sub Gunu_Hazirla()
        For Each t As String In {"stkhmas", "stkhdet", "stkcmas", "stkcdet", "nakitgc", "faturakapat"}
            Yaz("DELETE FROM " & KUL.tper & t & " WHERE a_tarih >= @p0 AND a_tarih < @p1", Gun, Gun.AddDays(1))
        Next

        ' 3 breads at 10.80 (8% VAT) and 2 detergents at 59.00 (18% VAT): 150.40.
        Dim satis As Long = Fatura(10, 1, {1, 3, 10.8, 8}, {3, 2, 59, 18})
        Kasa(10, satis, 29, 20.4, 0, 20.4)
        Kasa(10, satis, 29, 70, 2, 2)
        Dim BD As New XBanka_Dekontlari
        BD.V01_Banka_Id = LBANKA1
        BD.V05_Tarihi = Gun.ToShortDateString
        BD.V05_TahsilTarihi = Gun.ToShortDateString
        BD.V05_VadeTarihi = Gun.ToShortDateString
        BD.V07_Tutar = 60
        BD.V13_Dovtut = 60
        BD.V15_SubeId = SUBE_LOCAL
        BD.V16_Cekim_Turu = "Tek"
        BD.V17_Cekim_Taksit = 1
        BD.v26_CUser = KUL.KOD
        Dim kkt As Long = BD.Dekont_Ekle(65)
        Assert.True(kkt <> 0, BD.Hata_text)
        Kapat(10, satis, 65, kkt, 60)

        ' Half a kilo of cheese on account: 90.00 stays open.
        Fatura(10, 2, {2, 0.5, 180, 8})

        ' One bread back, paid out of the cash desk.
        Dim iade As Long = Fatura(12, 1, {1, 1, 10.8, 8})
        Kasa(12, iade, 30, 10.8, 0, 10.8)
    End Sub

    ''' <summary>Opens the report screen and picks the whole of the given day with its date and time pickers.</summary>
    Private Function Rapor_Ac(ByVal gun As Date) As Raporlar
        Dim f As New Raporlar
        f.Show()
        Tikla(f.Label2)
        f.DTP1.Value = gun
        Tikla(f.Label4)
        f.DTP2.Value = gun
        Tikla(f.Label17)
        f.BitSaat.Value = New DateTime(gun.Year, gun.Month, gun.Day, 23, 59, 59)
        Assert.Equal(gun.ToShortDateString, f.Label2.Text)
        Assert.Equal(gun.ToShortDateString, f.Label4.Text)
        Assert.Equal("23:59:59", f.Label17.Text)
        Tikla(f.Lbl_Bul)
        Return f
    End Function

    Private Shared Function Satirlar(ByVal tablo As DataTable, ByVal ParamArray kolonlar() As String) As String()
        Return tablo.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", kolonlar.Select(Function(k) Convert.ToString(If(TypeOf r(k) Is Decimal, CDbl(r(k)), r(k)), CultureInfo.InvariantCulture)))).ToArray()
    End Function

    <Fact>
    Public Sub Gunun_raporu_satis_iade_kasa_banka_ve_toplamlar()
        Gunu_Hazirla()
        Dim f As Raporlar = Rapor_Ac(Gun)

        Assert.Equal({"Ekmek|3|32.4", "Bulaşık Deterjanı|2|118", "Beyaz Peynir|0.5|90"}, Satirlar(f.DGV1.DataSource, "a_adi", "a_mik", "a_tutar"))
        Assert.Equal({"Ekmek|1|10.8"}, Satirlar(f.DGV2.DataSource, "a_adi", "a_mik", "a_tutar"))
        Assert.Equal({"Merkez Kasa|TL|20.4|20.4|10.8|9.6|B", "Merkez Kasa|EUR|2|70|0|70|B"},
                     Satirlar(f.XGrid1.DataSource, "a_adi", "a_kod", "a_dtutb", "a_tutb", "a_tuta", "a_bakiye", "a_bakiyetur").OrderBy(Function(s) s.Contains("EUR")).ToArray())
        Assert.Equal({"Ziraat Bankası POS|60|0|60|B"}, Satirlar(f.XGrid2.DataSource, "a_adi", "a_tutb", "a_tuta", "a_bakiye", "a_bakiyetur"))

        ' Sales, returns, net; open account; cash, bank and their net, each with its side.
        Assert.Equal({"240.40", "10.80", "229.60"}, {f.Label6.Text, f.Label19.Text, f.Label32.Text})
        Assert.Equal({"90.00", "B"}, {f.Label14.Text, f.Label15.Text})
        Assert.Equal({"79.60", "B", "60.00", "B", "139.60", "B"}, {f.Label8.Text, f.Label22.Text, f.Label12.Text, f.Label24.Text, f.Label9.Text, f.Label23.Text})
    End Sub

    <Fact>
    Public Sub Bos_aralikta_tablolar_bos_toplamlar_sifir_ve_cikis()
        Gunu_Hazirla()
        Dim f As Raporlar = Rapor_Ac(Gun.AddDays(1))

        For Each g As XGrid In {f.DGV1, f.DGV2, f.XGrid1, f.XGrid2}
            Assert.Equal(0, CType(g.DataSource, DataTable).Rows.Count)
        Next
        Assert.Equal({0.0, 0.0, 0.0}, {Val(f.Label6.Text), Val(f.Label19.Text), Val(f.Label32.Text)})
        Assert.Equal({"0.00", "0.00", "0.00", "0.00"}, {f.Label14.Text, f.Label8.Text, f.Label12.Text, f.Label9.Text})

        ' The exit picture closes the screen.
        Tikla(f.PictureBox4)
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Public Sub Yazdir_raporu_gunun_verisiyle_gosterir()
        Gunu_Hazirla()
        Dim f As Raporlar = Rapor_Ac(Gun)
        Tikla(f.PictureBox2)

        Dim rapor As FR_Goster = Application.OpenForms.OfType(Of FR_Goster).Single()
        Dim metin As String = rapor.PreviewControl1.Controls.OfType(Of TextBox).Single().Text
        ' The range, every product, both desks' currencies, the bank and the open slip reach the report.
        For Each parca As String In {Gun.ToShortDateString, "23:59:59", "Bulaşık Deterjanı", "Beyaz Peynir", "EUR", "Ziraat Bankası POS", "Deneme Ticaret A.Ş.", "240.40"}
            Assert.Contains(parca, metin)
        Next
    End Sub

    <Fact>
    Public Sub Fis_listesi_gunun_satis_ve_iade_fislerini_verir()
        Gunu_Hazirla()
        Dim f As Raporlar = Rapor_Ac(Gun)

        Tikla(f.PictureBox3)
        Dim liste As Rapor_Liste = Application.OpenForms.OfType(Of Rapor_Liste).Single()
        Assert.Equal({"Ahmet Yılmaz|150.4", "Deneme Ticaret A.Ş.|90"}, Satirlar(liste.XGrid1.DataSource, "a_adi", "a_tutar"))

        f.TabControl1.SelectedIndex = 1
        Tikla(f.PictureBox3)
        liste = Application.OpenForms.OfType(Of Rapor_Liste).Last()
        Assert.Equal({"Ahmet Yılmaz|10.8"}, Satirlar(liste.XGrid1.DataSource, "a_adi", "a_tutar"))
    End Sub
End Class
