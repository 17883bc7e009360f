''' <summary>The returns screen Iade: the search of issued invoices, a return of a sale paid in cash and by card
''' (its e-archive invoice cancelled at the izibiz stand-in, the payments refunded) and a return refused when the
''' cancel fails. The invoices are sold earlier on the sales and payment screens.</summary>
Public Class IadeTests
    Inherits Baslangic

    Private Const CARI As Integer = 9601, KOD As String = "87654321972"

    Public Sub New()
        SQL_KOS("DELETE FROM " & KUL.tfrm & "cari WHERE a_id = " & CARI)
        Yaz("INSERT INTO " & KUL.tfrm & "cari (a_id, a_kod, a_adi, a_fgsm, a_tckimlik, a_vn, a_efat, a_efatkontrol, a_eemail, a_eadres, a_esehir)" &
            " VALUES (@p0, @p1, N'Veli Kaya', '05321112233', @p1, '', 0, 2, 'veli@ornek.test', N'Atatürk Cad.', N'ANKARA')", CARI, KOD)
    End Sub

    ''' <summary>Sells one Bulaşık Deterjanı (65.00) to the customer on the sales screen, paid 15.00 in cash and 50.00 by
    ''' card (bank 1) on the payment screen, whose Onayla saves the invoice and the payments and sends the e-document to
    ''' the izibiz stand-in (the printout is closed unread). Returns the invoice id and, in bno, the document number.</summary>
    Private Shared Function Satis_Yap(ByVal cari As Long, ByRef bno As String) As Long
        Dim S As Satis = Satis_Hazirla(cari, "STK003")
        Using y As New FormYanit(Of Tahsilat)(Sub(t)
                                                   t.Tsayi1.TextBox1.Text = "15"
                                                   Tikla(t.Label4)
                                                   t.Tsayi4.TextBox1.Text = "50"
                                                   t.Hesapla()
                                                   Using g As New FormYanit(Of EFaturaGoster)(Sub(e) e.Hide()), m As New MkutuYanit("Tamam")
                                                       Tikla(t.Label14)
                                                       Assert.Empty(m.Mesajlar)
                                                   End Using
                                               End Sub)
            Tikla(S.SimpleButton2)
        End Using
        S.Dispose()
        Dim fid As Long = NULN(SQL_TABLO("SELECT MAX(a_id) AS EB FROM " & KUL.tper & "stkhmas WHERE a_tur = 10 AND a_cari_id = " & cari), 0, "EB")
        bno = NULA(SQL_TABLO("SELECT a_bno FROM " & KUL.tfrm & "efaturalar WHERE a_tsettur = 10 AND a_tsetid = " & fid), 0, "a_bno")
        Assert.NotEqual("", bno)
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
        Dim fid As Long = Satis_Yap(CARI, bno)
        Dim iptal As Long = Satis_Yap(CARI, bno2)
        SQL_KOS("UPDATE " & KUL.tfrm & "efaturalar SET a_durum = 201 WHERE a_tsettur = 10 AND a_tsetid = " & iptal)

        Dim f As New Iade
        f.Show()
        Using y As New MkutuYanit("Tamam")
            Tikla(f.Button1)
            Assert.Equal({"Lütfen Müşteri veya Fatura Numarası Giriniz"}, y.Mesajlar.ToArray())
        End Using

        ' The customer's code and Enter; a cancelled invoice is not listed.
        f.txtCari.Text = KOD
        Bas(f.txtCari, Keys.Enter)
        Tikla(f.Button1)
        Assert.Contains(fid, Listelenen(f))
        Assert.DoesNotContain(iptal, Listelenen(f))
        Dim i As Integer = Array.IndexOf(Listelenen(f), fid)
        Assert.Equal({bno, "Veli Kaya", "05321112233", "65"}, {NULA(f.DGV1, i, "a_bno"), NULA(f.DGV1, i, "a_adi"), CStr(f.DGV1.GridControl1.Rows(i).Cells(5).Value), CStr(NULD(f.DGV1, i, "a_tuttop"))})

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
        Dim fid As Long = Satis_Yap(CARI, bno)
        Dim uid As String = NULA(SQL_TABLO("SELECT a_uid FROM " & KUL.tfrm & "efaturalar WHERE a_tsettur = 10 AND a_tsetid = " & fid), 0, "a_uid")

        ' Returned on the returns screen the sales screen opens, which closes once the return is made.
        Dim S As New Satis
        S.Show()
        Dim f As Iade = Nothing
        Using y As New FormYanit(Of Iade)(Sub(i)
                                               f = i
                                               i.txtBelgeNo.Text = bno
                                               Tikla(i.Button1)
                                               Using m As New MkutuYanit(XL_Evet)
                                                   Cift_Tikla(i.DGV1, 0)
                                                   Assert.Single(m.Mesajlar)
                                               End Using
                                           End Sub)
            Tikla(S.SimpleButton3)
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
        Assert.Equal({CStr(CARI), "65", "1"}, {NULA(iade, 0, "a_cari_id"), CStr(NULD(iade, 0, "a_tuttop")), NULA(iade, 0, "a_kesin")})
        Assert.Equal({"G|1"}, SQL_TABLO("SELECT a_gc, a_mik FROM " & KUL.tper & "stkhdet WHERE a_tur = 12 AND a_id = " & iid).Rows.Cast(Of DataRow).Select(Function(r) r("a_gc") & "|" & CDbl(r("a_mik"))).ToArray())

        ' Each payment refunded the way it came: cash out of the same desk, the card amount from the same bank.
        Dim odeme As DataTable = SQL_TABLO("SELECT K.a_sira, K.a_etur, K.a_tutar, N.a_gc, N.a_kasa_id, N.a_banka_id, N.a_mebla, N.a_cari_id FROM " & KUL.tper & "faturakapat K" &
                                           " INNER JOIN " & KUL.tper & "nakitgc N ON K.a_etur = N.a_tur AND K.a_eid = N.a_id WHERE K.a_ftur = 12 AND K.a_fid = " & iid & " ORDER BY K.a_sira")
        Assert.Equal({"1|30|15|C|1|0|15|" & CARI, "2|74|50|C|0|1|50|" & CARI},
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
        Dim fid As Long = Satis_Yap(2, bno)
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
