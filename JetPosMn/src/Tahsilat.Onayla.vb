' Onayla turns the current sale or return into a saved, approved invoice and then records how it
' was paid. It first checks the remaining balance and the bank account choices. It then recomputes
' discount and VAT figures in each row of GELEN's grid and builds an X_Fatura header plus detail
' rows, expanding package rows into their component stock rows. After the invoice is saved and
' approved, it writes one cash voucher per ListBox1 entry and up to two bank vouchers from Tsayi4
' and Tsayi9, each tied to the invoice by a faturakapat row. Last, it sends the invoice
' electronically; an empty send result or any exception after approval deletes those vouchers,
' link rows and the invoice. After Tekrar is raised, every exit lowers it again, and Me.Tag ends
' as "1" when the invoice is kept and "0" when it is rolled back.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors.Controls
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports lannolix.TTAR
Imports DevExpress.XtraPrinting.BarCode
Imports lannolix.eyazdll4
Imports System.Net.Security
Imports System.Drawing
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns

Imports DevExpress.XtraGrid.Popup
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors

Partial Public Class Tahsilat
    Inherits System.Windows.Forms.Form

    Public Sub Onayla()
        Dim TaksitSecimi As Integer
        ' Tekrar is a busy flag shared with the rest of the form. A second call while one is
        ' running only warns and returns, and it leaves the flag alone because that call never
        ' raised it.
        If Tekrar = True Then
            MKUTU("işlem Zaten Sürüyor. (Tekrar Kontrol)", "T", "Uyarı")
            Exit Sub
        End If
        Tekrar = True

        Dim dtsira As New DataTable
        Dim sira As Long = 0
        Dim BAGA As New DataTable
        ' These are starting values only. ftur is set again from FormTur below, and the voucher
        ' types are switched to 30 and 74 on the non-TAHSIL path.
        Dim ftur As Long = 10
        Dim fid As Long = 0
        Dim s_ftur As Long = 0
        Dim Kasa_Dekont_tur As Long = 29
        Dim Kasa_Dekont_id As Long = 0
        Dim Dekont_tur As Long = 65
        Dim Dekont_id As Long = 0
        Dim VadeTarihi As String = ""
        Dim sqlkomut As String = ""


        Dim StokKartlari As New DataTable
        Dim depoid As Long = 0
        Dim sat As Integer = 0


        Dim kdvO As String = "0"
        Dim ytutar As Double = 0
        Dim IskontoOrani As Double = 0
        Dim Kdvtutar As Double = 0
        Dim Nettutar As Double = 0
        Dim GenelIskontoTutari As Double = 0
        Dim GenelIskonto As Double = 0

        Dim IskontoOranlari As Double = 0
        Dim IskontoTutarlari As Double = 0
        Dim GenelToplamKDVsiz As Double = 0
        Dim GenelKdvToplami As Double = 0
        Dim Satır As Integer = 0
        Dim Genelnettoplam As Double = 0
        Dim GenelIskonto_1 As Double = 0
        Dim GenelIskonto_2 As Double = 0
        Dim GenelKdvToplami_1 As Double = 0
        Dim Satır2 As Integer = 0

        Dim ManStokKartlari As New DataTable
        Dim ManStok_Id As Long = 0
        Dim ManTutar As Long = 0
        Dim ManKdvO As Double = 0

        Dim TF As New lannolix.TERS_ISLEM
        Dim T_Id As Long = 0
        Dim T_BilgiKutusu As String = ""

        Dim SatirIskontoTutari As Double = 0
        Dim SabitFont As New System.Drawing.Font("Arial", 24, Drawing.FontStyle.Bold)

        ' The general discount amount comes from Tsayi7. Further down it is turned into one
        ' percentage of the total in L_Tutar.Tag and applied to every grid row.
        GenelIskonto = Tsayi7.D_Deger()


        If Me.FormTur = "TAHSIL" Then
            ' For a sale, a negative L_Kalan means the customer paid more than the total. The
            ' operator must confirm handing back the difference, and answering no leaves the
            ' method with nothing written.
            If Val(lannolix.eyazdll4.V_SIL(Me.L_Kalan.Text)) < 0 Then
                If MKUTU(Val(V_SIL(Me.L_Kalan.Text)) * -1 & " " & Sozlukde_Bul("TL Para Üstü Verilmeli.", lannolix.eyazdll4.L_LISAN), "EH", Sozlukde_Bul("Uyarı", lannolix.eyazdll4.L_LISAN), SabitFont) = lannolix.eyazdll4.XL_Hayir Then
                    Tekrar = False
                    Exit Sub
                End If
            End If
            ' A positive remainder on a sale blocks saving outright. Returns skip both balance
            ' checks, so their remainder is whatever L_Kalan holds.
            If Val(lannolix.eyazdll4.V_SIL(Me.L_Kalan.Text)) > 0 Then
                MKUTU(Val(V_SIL(Me.L_Kalan.Text)) & " " & Sozlukde_Bul("TL Daha Tahsilat Yapılmalı.", lannolix.eyazdll4.L_LISAN), "T", Sozlukde_Bul("Uyarı", lannolix.eyazdll4.L_LISAN), SabitFont)
                Tekrar = False
                Exit Sub
            End If


        End If

        ' Entering an amount for the first bank slot needs an account id in Label27.Tag. The bank
        ' loop below reads that same tag as the voucher's bank.
        If Tsayi4.D_Deger() <> 0 And Val(Label27.Tag) = 0 Then
            MKUTU(Sozlukde_Bul("Banka Hesabı Seçilmeden Tutar Girilemez.", lannolix.eyazdll4.L_LISAN), "T", Sozlukde_Bul("Uyarı", lannolix.eyazdll4.L_LISAN))
            Tsayi4.Focus()
            Tekrar = False
            Exit Sub
        End If

        ' The same rule applies to the second bank slot, whose account id is held in Label46.Tag.
        If Tsayi9.D_Deger() <> 0 And Val(Label46.Tag) = 0 Then
            MKUTU(Sozlukde_Bul("Banka Hesabı Seçilmeden Tutar Girilemez.", lannolix.eyazdll4.L_LISAN), "T", Sozlukde_Bul("Uyarı", lannolix.eyazdll4.L_LISAN))
            Tsayi9.Focus()
            Tekrar = False
            Exit Sub
        End If

        '//FATURA KAYIT BAŞLIYOR

        For sat = 0 To GELEN.XGrid1.Rows.Count - 1
            ' The VAT rate is kept as a string and padded to two characters ("8" becomes "08"). It
            ' is then used both in arithmetic and through Val, so the padding does not change its
            ' numeric value.
            kdvO = NULD(GELEN.XGrid1, sat, "a_kdvoran")
            If Len(kdvO) < 2 Then kdvO = "0" & kdvO
            ytutar = NULD(GELEN.XGrid1, sat, "a_tutar")

            IskontoOrani = NULD(GELEN.XGrid1, sat, "a_iskoran")

            ' a_tutar is treated as a VAT-inclusive row total. The row discount is taken off
            ' first, and the VAT is then pulled out of what remains. Example: 118 with 10%
            ' discount gives discount 11.8 and net 106.2. At 18% VAT that is 106.2 - 106.2/1.18 =
            ' 16.2 VAT and 90 without VAT.
            SatirIskontoTutari = ytutar / 100 * IskontoOrani
            ytutar = ytutar - SatirIskontoTutari


            Kdvtutar = ytutar - (ytutar / (1 + (kdvO / 100)))

            ' GELEN.SW stays true only while this row's computed cells are written back. It is
            ' lowered again once the general-discount step is done.
            Me.GELEN.SW = True

            Me.GELEN.XGrid1.GridView1.SetRowCellValue(sat, "a_kdvtut", Kdvtutar)
            Me.GELEN.XGrid1.GridView1.SetRowCellValue(sat, "a_isktut", SatirIskontoTutari)
            Me.GELEN.XGrid1.GridView1.SetRowCellValue(sat, "a_tutarkdvsiz", ytutar - Kdvtutar)

            Me.GELEN.XGrid1.GridView1.SetRowCellValue(sat, "a_net", ytutar)

            If GenelIskonto <> 0 Then
                ' The general discount becomes the same percentage on every row: GenelIskonto *
                ' 100 divided by the total in L_Tutar.Tag. Example: a discount of 20 on a total of
                ' 200 gives 10%.
                Me.GELEN.XGrid1.GridView1.SetRowCellValue(sat, "a_giskoran", GenelIskonto * 100 / (Val(V_SIL(L_Tutar.Tag))))
                ytutar = NULD(GELEN.XGrid1, sat, "a_tutarkdvsiz")
                IskontoOrani = NULD(GELEN.XGrid1, sat, "a_giskoran")

                kdvO = NULD(GELEN.XGrid1, sat, "a_kdvoran")
                If Len(kdvO) < 2 Then kdvO = "0" & kdvO

                ' In this branch, VAT is added on top of the discounted VAT-exclusive amount
                ' rather than extracted. Example: exclusive 90, general 10% gives discount 9 and
                ' 81 left. At 18% VAT that adds 14.58, so a_net is 95.58 after rounding by kurus.
                GenelIskontoTutari = ytutar / 100 * IskontoOrani
                Me.GELEN.XGrid1.GridView1.SetRowCellValue(sat, "a_gisktut", kurus(GenelIskontoTutari, 2))

                GenelIskontoTutari = ytutar - GenelIskontoTutari

                Kdvtutar = GenelIskontoTutari / 100 * Val(kdvO)
                Me.GELEN.XGrid1.GridView1.SetRowCellValue(sat, "a_kdvtut", Kdvtutar)

                GenelIskontoTutari = GenelIskontoTutari + Kdvtutar
                GenelIskontoTutari = kurus(GenelIskontoTutari, 2)
                Me.GELEN.XGrid1.GridView1.SetRowCellValue(sat, "a_net", GenelIskontoTutari)
            End If

            Me.GELEN.SW = False


            ' Running totals are taken from the cell values just written, so they reflect any
            ' general discount.
            Genelnettoplam = Genelnettoplam + NULD(GELEN.XGrid1, sat, "a_net")
            GenelIskonto_1 = GenelIskonto_1 + NULD(GELEN.XGrid1, sat, "a_isktut")
            GenelIskonto_2 = GenelIskonto_2 + NULD(GELEN.XGrid1, sat, "a_gisktut")
            GenelKdvToplami_1 = GenelKdvToplami_1 + NULD(GELEN.XGrid1, sat, "a_kdvtut")

        Next

        depoid = Module1.DEPO_LOCAL

        ' The invoice type is 10 for a sale (TAHSIL) and 12 otherwise. That choice also decides
        ' the cash voucher type (29 or 30) and the bank voucher type (65 or 74) used later.
        If Me.FormTur = "TAHSIL" Then
            ftur = 10
        Else
            ftur = 12
        End If

        fid = 0


        ' X_Fatura gathers the header fields and the detail rows in memory. Nothing reaches the
        ' database until Fatura_Ekle is called.
        Dim F As New X_Fatura
        Dim DT As New X_Fatura.Veri_Detay

        F.Fatura_Baslik.Fatura_Turu = ftur
        F.Fatura_Baslik.Acik_Kapali = "A"
        F.Fatura_Baslik.Aciklaması = TIRNAK(TextBox2.Metin.Text)
        F.Fatura_Baslik.Adres_Id = 0
        F.Fatura_Baslik.Belge_Nosu = ""
        F.Fatura_Baslik.Islem_Nosu = ""
        ' The customer id from GELEN.Label6.Tag is reused as both the customer and the reference
        ' on every voucher written below.
        F.Fatura_Baslik.Cari_Id = Val(GELEN.Label6.Tag)
        F.Fatura_Baslik.Cikti_Turu = "E"
        F.Fatura_Baslik.Depo_Id = depoid
        F.Fatura_Baslik.Depo_Id_Ters = 0
        F.Fatura_Baslik.Doviz_Id = 0
        F.Fatura_Baslik.Doviz_Kuru = 1
        F.Fatura_Baslik.Fatura_Baglantisi = 0
        F.Fatura_Baslik.Fatura_Cari_Adi = ""
        F.Fatura_Baslik.Fatura_Cari_AdresSat1 = ""
        F.Fatura_Baslik.Fatura_Cari_AdresSat2 = ""
        F.Fatura_Baslik.Fatura_Cari_VergiDairesi = ""
        F.Fatura_Baslik.Fatura_Cari_VergiNo = ""
        F.Fatura_Baslik.Fatura_Grup_Turu = 0
        F.Fatura_Baslik.Fiyat_Listesi_Id = 0
        F.Fatura_Baslik.Genel_Iskontosu = 0
        F.Fatura_Baslik.Irsaliye_Nosu = ""
        F.Fatura_Baslik.Irsaliye_Tarihi = TTAR.TARIH
        F.Fatura_Baslik.Islem_Yeri = "FATURA"
        F.Fatura_Baslik.Islem_Yeri_Id = 0
        F.Fatura_Baslik.Islem_Yeri_Tur = ftur
        F.Fatura_Baslik.Kapama_Taksit_Sayisi = 0
        F.Fatura_Baslik.Kapama_Turu = 1
        F.Fatura_Baslik.Kapama_Yeri = 0
        F.Fatura_Baslik.Kdv_Tevkifat_Orani = 0
        F.Fatura_Baslik.Komisyon_Tutari = 0
        F.Fatura_Baslik.Ozel_Iletisim_Vergi_Orani = 0
        F.Fatura_Baslik.Komisyon_Tutari = 0


        ' The salesperson on the header comes from Label52.Tag. Each detail row takes its own
        ' salesperson from the grid's perid column instead.
        F.Fatura_Baslik.Personel_Id = Val(Label52.Tag)
        F.Fatura_Baslik.Puan_Kapama_Taksit_Sayisi = 0
        F.Fatura_Baslik.Puan_Kapama_Turu = 0
        F.Fatura_Baslik.Puan_Kapama_Yeri = 0
        F.Fatura_Baslik.Siparis_Nosu = ""
        F.Fatura_Baslik.Sube_Id = Module1.SUBE_LOCAL
        F.Fatura_Baslik.Tarihi = TTAR.TARIH
        F.Fatura_Baslik.Vade_Tarihi = TTAR.TARIH
        F.Fatura_Baslik.Bloke = 9
        F.Fatura_Baslik.RiskLimit_Kontrol = 1

        F.Fatura_Baslik.CUser = lannolix.eyazdll4.KUL.KOD

        ' Bagid follows the position of each detail row added to F, so component rows can point at
        ' their package row. Example: grid row A is a package with 2 components, then row B. A is
        ' row 1, its components are rows 2 and 3 with Satir_Bagli_Satir_Id 1, Bagid is moved to 3,
        ' and B becomes row 4.
        Dim Bagid As Integer = 0
        For sat = 0 To GELEN.XGrid1.Rows.Count - 1
            Bagid = Bagid + 1
            DT = New X_Fatura.Veri_Detay
            DT.Depo_Id = depoid
            DT.Fatura_Cikti = "E"
            DT.Fatura_Fiyat = NULD(GELEN.XGrid1, sat, "a_fiyat")
            DT.Masref_Merkezi = 0
            DT.Masref_Yeri = 0
            DT.Satir_Aciklamasi = NULA(GELEN.XGrid1, sat, "a_adi")
            DT.Satir_Doviz_Id = 0
            DT.Satir_Doviz_Kuru = 1
            DT.Satir_Durum_Tarihi = TTAR.TARIH
            DT.Satir_Durumu = ""
            ' Only the discount percentages are passed on. The general discount amount is sent as
            ' 0, even though a_gisktut was computed above.
            DT.Satir_Genel_İskonto_Orani = NULD(GELEN.XGrid1, sat, "a_giskoran")
            DT.Satir_Genel_İskonto_Tutari = 0
            DT.Satir_Iskonto_1_Oran = NULD(GELEN.XGrid1, sat, "a_iskoran")
            DT.Satir_Iskonto_2_Oran = 0
            DT.Satir_Iskonto_3_Oran = 0
            DT.Satir_Iskonto_4_Oran = 0
            DT.Satir_Iskonto_5_Oran = 0
            DT.Satir_Iskonto_6_Oran = 0
            DT.Satir_Islem_Birim_Fiyati = NULD(GELEN.XGrid1, sat, "a_fiyat")
            DT.Satir_Islem_Birim_Miktari = NULD(GELEN.XGrid1, sat, "a_mik")
            DT.Satir_Islem_Birimi = NULA(GELEN.XGrid1, sat, "a_birim")
            DT.Satir_Kdv_Orani = NULD(GELEN.XGrid1, sat, "a_kdvoran")
            DT.Satir_Ozel_Iletisim_Vergi_Orani = 0
            DT.Satir_Ozel_Tuketim_Vergisi_Orani = 0
            DT.Satir_Personel_Id = NULN(GELEN.XGrid1, sat, "perid")
            DT.Stok_Id = NULN(GELEN.XGrid1, sat, "a_id")
            DT.Siparis_Turu = 0
            DT.Siparis_Id = 0
            DT.Siparis_Sira = 0
            DT.Bloke = 9

            F.Fatura_Satir_Ekle(DT)

            ' For a package row (a_paket = 1), the component stock rows are read from the tree
            ' detail and master tables. The master's a_cari_id must equal this row's stock id, and
            ' each component quantity is multiplied by the grid quantity. Example: component
            ' quantity 2 with grid quantity 3 gives 6.
            If NULD(GELEN.XGrid1, sat, "a_paket") = 1 Then
                sqlkomut = " SELECT  Stok.a_id, AgacDet.a_brmfiy AS fiyat, Stok.a_adi, AgacDet.a_mik * " & NULD(GELEN.XGrid1, sat, "a_mik") & " AS a_mik, Stok.a_birim, Stok.a_sakdvor
                       FROM " & lannolix.eyazdll4.KUL.tfrm & "01_uagacdet AS AgacDet 
                       INNER JOIN " & lannolix.eyazdll4.KUL.tfrm & "stok AS Stok ON AgacDet.a_stok_id = Stok.a_id 
                       INNER JOIN " & lannolix.eyazdll4.KUL.tfrm & "01_uagacmas AS Master ON AgacDet.a_tur = Master.a_tur AND AgacDet.a_id = Master.a_id
                       WHERE (Master.a_cari_id = " & NULN(GELEN.XGrid1, sat, "a_id") & ")"
                Dim DepoStokKartlari As DataTable = lannolix.eyazdll4.SQL_TABLO(sqlkomut, "T", False, False, False)
                Dim dpsat As Integer
                ' Component rows take their price, name, unit and VAT rate from the stock query
                ' and carry no discounts. They share the package row's salesperson and are linked
                ' to it through Satir_Bagli_Satir_Id.
                For dpsat = 0 To DepoStokKartlari.Rows.Count - 1
                    Dim DT2 As New X_Fatura.Veri_Detay
                    DT2.Depo_Id = depoid
                    DT2.Fatura_Cikti = "E"
                    DT2.Fatura_Fiyat = lannolix.eyazdll4.NULD(DepoStokKartlari, dpsat, "fiyat")
                    DT2.Masref_Merkezi = 0
                    DT2.Masref_Yeri = 0
                    DT2.Satir_Aciklamasi = lannolix.eyazdll4.NULA(DepoStokKartlari, dpsat, "a_adi")
                    DT2.Satir_Doviz_Id = 0
                    DT2.Satir_Doviz_Kuru = 1
                    DT2.Satir_Durum_Tarihi = TTAR.TARIH
                    DT2.Satir_Durumu = ""
                    DT2.Satir_Genel_İskonto_Orani = 0
                    DT2.Satir_Genel_İskonto_Tutari = 0
                    DT2.Satir_Iskonto_1_Oran = 0
                    DT2.Satir_Iskonto_2_Oran = 0
                    DT2.Satir_Iskonto_3_Oran = 0
                    DT2.Satir_Iskonto_4_Oran = 0
                    DT2.Satir_Iskonto_5_Oran = 0
                    DT2.Satir_Iskonto_6_Oran = 0
                    DT2.Satir_Bagli_Satir_Id = Bagid
                    DT2.Satir_Islem_Birim_Fiyati = lannolix.eyazdll4.NULD(DepoStokKartlari, dpsat, "fiyat")
                    DT2.Satir_Islem_Birim_Miktari = lannolix.eyazdll4.NULD(DepoStokKartlari, dpsat, "a_mik")
                    DT2.Satir_Islem_Birimi = lannolix.eyazdll4.NULA(DepoStokKartlari, dpsat, "a_birim")
                    DT2.Satir_Kdv_Orani = lannolix.eyazdll4.NULD(DepoStokKartlari, dpsat, "a_sakdvor")
                    DT2.Satir_Ozel_Iletisim_Vergi_Orani = 0
                    DT2.Satir_Ozel_Tuketim_Vergisi_Orani = 0
                    DT2.Satir_Personel_Id = NULN(GELEN.XGrid1, sat, "perid")
                    DT2.Stok_Id = lannolix.eyazdll4.NULN(DepoStokKartlari, dpsat, "a_id")
                    DT2.Siparis_Turu = 0
                    DT2.Siparis_Id = 0
                    DT2.Siparis_Sira = 0
                    DT2.Bloke = 9
                    DT = DT2
                    F.Fatura_Satir_Ekle(DT)
                Next

                ' Advancing Bagid by the component count keeps the next grid row's number in step
                ' with the rows actually added.
                Bagid = Bagid + DepoStokKartlari.Rows.Count
            End If


        Next


        ' Fatura_Ekle saves header and rows and returns the new invoice id. A zero result means
        ' the save failed, and F.Hata_text then holds the reason.
        fid = F.Fatura_Ekle


        If fid = 0 Then
            lannolix.eyazdll4.MKUTU("Hata : " & F.Hata_text, "T", "Uyarı")
            Tekrar = False
            Exit Sub
        Else
            ' A saved invoice whose approval fails is loaded back and deleted with Her_Turlu_Sil =
            ' 1. Without this, a stored but unapproved invoice would be left behind.
            If F.Fatura_Onayla = False Then

                F.Fatura_Bul(ftur, fid)
                F.Fatura_Baslik.Her_Turlu_Sil = 1
                F.Fatura_Sil()
                lannolix.eyazdll4.MKUTU("Hata : " & F.Hata_text, "T", "Uyarı")
                Tekrar = False
                Exit Sub

            End If
        End If

        '//FATURA KAYIT BİTİYOR

        Try
            ' Each ListBox1 entry is a fixed-width text line with fields starting at characters 12
            ' (currency amount), 22 (rate), 32 (local amount) and 41 (currency id). An entry
            ' shorter than 61 characters makes Substring throw, which ends in the Catch rollback
            ' below.
            For sat = 0 To Me.ListBox1.Items.Count - 1

                Dim Aciklama As String = ""
                Dim TurAdi As String = ""
                Dim KapatmaAciklamasi As String = ""

                If Me.FormTur = "TAHSIL" Then
                    Kasa_Dekont_tur = 29
                    ' The voucher description names Label38's text, the user code, the invoice id
                    ' and today's date. It says "satış" on a sale and "iade" on a return.
                    Aciklama = Me.Label38.Text & " - " & Val(lannolix.eyazdll4.KUL.KOD) & "-" & fid & " İşlem Nolu " & TARIH() & " tarihli satış faturası için"
                    TurAdi = "Kasa Tahsilat Fişi"
                    KapatmaAciklamasi = "Kasa Tahsilat Fatura İçin"
                Else
                    Kasa_Dekont_tur = 30
                    Aciklama = Me.Label38.Text & " - " & Val(lannolix.eyazdll4.KUL.KOD) & "-" & fid & " İşlem Nolu " & TARIH() & " tarihli iade faturası için"
                    TurAdi = "Kasa Tediye Fişi"
                    KapatmaAciklamasi = "Kasa Tediye Fatura İçin"
                End If


                Kasa_Dekont_id = 0
                Dim DK As New XKasa_Dekontlari


                DK.V00_id = Kasa_Dekont_id
                DK.V00_tur = Kasa_Dekont_tur
                DK.V00_TurAdi = TurAdi
                DK.V01_Cari_Id = Val(Me.GELEN.Label6.Tag)
                DK.V01_Kasa_Id = LKASA1
                DK.V01_VKasa_Id = 0
                DK.V02_IslemNosu = ""
                DK.V03_BelgeNosu = ""
                DK.V04_RefId = Val(Me.GELEN.Label6.Tag)
                DK.V05_Tarihi = TARIH()
                DK.V05_VadeTarihi = TARIH()
                DK.V06_Aciklama = Aciklama

                With DK
                    ' Every entry except the last is recorded as listed, and the last one also
                    ' absorbs L_Kalan. Example: total 100, entries 50 and 70, L_Kalan -20: the
                    ' last voucher becomes 70 - 20 = 50. Its currency amount changes by -20
                    ' divided by that entry's rate.
                    If sat <> Me.ListBox1.Items.Count - 1 Then
                        .V07_Tutar = Val(lannolix.eyazdll4.V_SIL(Me.ListBox1.Items(sat).ToString.Substring(32, 10).Trim()))
                        .V11_Dovid = Val(Me.ListBox1.Items(sat).ToString.Substring(41, 20).Trim())
                        .V12_Dovkur = Val(lannolix.eyazdll4.V_SIL(Me.ListBox1.Items(sat).ToString.Substring(22, 10).Trim()))
                        .V13_Dovtut = Val(lannolix.eyazdll4.V_SIL(Me.ListBox1.Items(sat).ToString.Substring(12, 10).Trim()))
                    Else
                        .V07_Tutar = Val(lannolix.eyazdll4.V_SIL(Me.ListBox1.Items(sat).ToString.Substring(32, 10).Trim())) + Val(lannolix.eyazdll4.V_SIL(Me.L_Kalan.Text))
                        .V11_Dovid = Val(Me.ListBox1.Items(sat).ToString.Substring(41, 20).Trim())
                        .V12_Dovkur = Val(lannolix.eyazdll4.V_SIL(Me.ListBox1.Items(sat).ToString.Substring(22, 10).Trim()))
                        .V13_Dovtut = Val(lannolix.eyazdll4.V_SIL(Me.ListBox1.Items(sat).ToString.Substring(12, 10).Trim())) + (Val(lannolix.eyazdll4.V_SIL(Me.L_Kalan.Text)) / Val(lannolix.eyazdll4.V_SIL(Me.ListBox1.Items(sat).ToString.Substring(22, 10).Trim())))
                    End If

                    .V08_IslemYeri = "KASA"
                    .V09_YerTur = 0
                    .V10_YerId = 0
                    .V14_MasMer = 0
                    .V14_MasYer = 0
                    .V15_SubeId = SUBE_LOCAL

                    .V20_CUser = lannolix.eyazdll4.KUL.KOD
                End With

                ' Dekont_Ekle returns the new voucher id. A zero id writes no link row and the
                ' loop simply moves to the next entry.
                Kasa_Dekont_id = DK.Dekont_Ekle(Kasa_Dekont_tur)

                If Kasa_Dekont_id <> 0 Then

                    '//REV EKLEME BAŞLIYOR

                    sqlkomut = ""
                    ' a_sira is one above the current highest for this invoice. Cash and bank link
                    ' rows are numbered in the order they are inserted, in one shared sequence.
                    sqlkomut = "SELECT MAX(a_sira) AS EB"
                    sqlkomut = sqlkomut & " FROM " & lannolix.eyazdll4.KUL.tper & "faturakapat"
                    sqlkomut = sqlkomut & " WHERE(a_ftur = " & ftur & ") AND (a_fid = " & fid & ")"
                    dtsira = lannolix.eyazdll4.SQL_TABLO(sqlkomut, "T", False, False, False)

                    sira = lannolix.eyazdll4.NULN(dtsira, 0, "EB") + 1

                    ' The link row stores the cash box LKASA1 as a_refid and the voucher type and
                    ' id in a_etur and a_eid. The rollback code reads exactly those two columns to
                    ' find and delete the voucher.
                    sqlkomut = "INSERT INTO " & lannolix.eyazdll4.KUL.tper & "faturakapat (a_ftur, a_fid, a_sira, a_evrak, a_refid, a_etur, a_eid, a_cstur, a_masterid, a_cihazid, a_tarih, a_ack, a_tutar)"
                    sqlkomut = sqlkomut & " VALUES "
                    sqlkomut = sqlkomut & " ( "
                    sqlkomut = sqlkomut & " " & ftur & ", "
                    sqlkomut = sqlkomut & " " & fid & ", "
                    sqlkomut = sqlkomut & " " & sira & ", "
                    sqlkomut = sqlkomut & " N'Kasa Tahsil', "
                    sqlkomut = sqlkomut & " " & Module1.LKASA1 & ", "
                    sqlkomut = sqlkomut & " " & Kasa_Dekont_tur & ", "
                    sqlkomut = sqlkomut & " " & Kasa_Dekont_id & ", "
                    sqlkomut = sqlkomut & " '" & "" & "', "
                    sqlkomut = sqlkomut & " " & 0 & ", "
                    sqlkomut = sqlkomut & " " & 0 & ", "
                    sqlkomut = sqlkomut & " '" & TR2UK(TTAR.TARIH) & "' , "
                    sqlkomut = sqlkomut & " N'" & KapatmaAciklamasi & "', "
                    ' The linked amount repeats the voucher amount, including the L_Kalan
                    ' adjustment on the last entry.
                    If sat <> Me.ListBox1.Items.Count - 1 Then
                        sqlkomut = sqlkomut & " " & Val(lannolix.eyazdll4.V_SIL(Me.ListBox1.Items(sat).ToString.Substring(32, 10).Trim())) & " "
                    Else
                        sqlkomut = sqlkomut & " " & (Val(lannolix.eyazdll4.V_SIL(Me.ListBox1.Items(sat).ToString.Substring(32, 10).Trim())) + Val(lannolix.eyazdll4.V_SIL(Me.L_Kalan.Text))) & " "
                    End If
                    sqlkomut = sqlkomut & " ) "
                    SQL_KOS(sqlkomut, False)

                    '//REV EKLEME BİTİYOR
                End If
            Next

            ' There are two bank slots. Slot 0 uses Tsayi4, Label27 and Label59; slot 1 uses
            ' Tsayi9, Label46 and Label58. A slot whose amount is zero or negative jumps to
            ' sonraki and writes nothing.
            For sat = 0 To 1
                Dim BankaId As Integer = 0
                Dim BankaTutari As Double = 0
                Select Case sat
                    Case 0
                        If Tsayi4.D_Deger > 0 Then
                            BankaTutari = Tsayi4.D_Deger
                            BankaId = Val(Label27.Tag)
                            TaksitSecimi = Val(Label59.Tag)
                        Else
                            GoTo sonraki
                        End If
                    Case 1

                        If Tsayi9.D_Deger > 0 Then
                            BankaTutari = Tsayi9.D_Deger
                            BankaId = Val(Label46.Tag)
                            TaksitSecimi = Val(Label58.Tag)
                        Else
                            GoTo sonraki
                        End If
                End Select

                Dim TurAdi As String = ""
                Dim Aciklama As String = ""

                If Me.FormTur = "TAHSIL" Then
                    Dekont_tur = 65
                    TurAdi = "Kredi Kartı Satış Bankaya Yatan"
                    Aciklama = Me.Label38.Text & " - " & Val(lannolix.eyazdll4.KUL.KOD) & " - " & fid & " İşlem Nolu " & TARIH() & " tarihli satış faturası için"
                Else
                    Dekont_tur = 74
                    TurAdi = "Kredi Kartı Alış (Bankadan Ödeme)"
                    Aciklama = Me.Label38.Text & " - " & Val(lannolix.eyazdll4.KUL.KOD) & "-" & fid & " İşlem Nolu " & TARIH() & " tarihli idae faturası için"

                End If


                Dekont_id = 0
                ' The due date comes from Vade_Tahsil_TarihiBul for the chosen bank and today's
                ' date, while the transaction and collection dates are both today.
                VadeTarihi = Vade_Tahsil_TarihiBul(BankaId, TARIH)
                Dim DK As New XBanka_Dekontlari

                DK.V00_id = Dekont_id
                DK.V00_tur = Dekont_tur
                DK.V00_TurAdi = TurAdi
                DK.V01_Cari_Id = Val(GELEN.Label6.Tag)
                DK.V01_Banka_Id = BankaId
                DK.V01_Kasa_Id = 0
                DK.V01_VBanka_Id = 0

                DK.V02_IslemNosu = ""
                DK.V03_BelgeNosu = ""
                DK.V04_RefId = Val(GELEN.Label6.Tag)
                DK.V05_TahsilTarihi = TARIH()
                DK.V05_VadeTarihi = VadeTarihi
                DK.V05_Tarihi = TARIH()
                DK.V06_Aciklama = Aciklama
                DK.V07_Tutar = BankaTutari
                DK.V08_IslemYeri = "BANKA"
                DK.V09_YerTur = 0
                DK.V10_YerId = 0
                DK.V11_Dovid = 0
                DK.V12_Dovkur = 1
                DK.V13_Dovtut = BankaTutari
                DK.V14_MasMer = 0
                DK.V14_MasYer = 0
                DK.V15_SubeId = SUBE_LOCAL

                With DK
                    ' A TaksitSecimi of -3 marks another bank and -1 a single payment. Every
                    ' other value, including 0, is recorded as instalments.
                    Select Case TaksitSecimi
                        Case -3
                            .V16_Cekim_Turu = "Diğer Banka"
                        Case -1
                            .V16_Cekim_Turu = "Tek"
                        Case Else
                            .V16_Cekim_Turu = "Taksit"
                    End Select

                    ' Only a positive choice is stored as the instalment count, and every other
                    ' value stores 1. Example: 3 gives "Taksit" with 3, -1 gives "Tek" with 1, and
                    ' 0 gives "Taksit" with 1.
                    If TaksitSecimi > 0 Then
                        .V17_Cekim_Taksit = TaksitSecimi
                    Else
                        .V17_Cekim_Taksit = 1
                    End If

                    .V18_Bloke = 1
                    .v26_CUser = lannolix.eyazdll4.KUL.KOD
                End With


                Dekont_id = DK.Dekont_Ekle(Dekont_tur)
                If Dekont_id <> 0 Then
                    ' After a type 65 card sale voucher is saved, the nakitgc rows of type 65
                    ' whose a_kkt_mas equals the new voucher id are read back. Each of them gets
                    ' its own link row with its own id and amount, so the rollback can reach every
                    ' one of them.
                    If Dekont_tur = 65 Then

                        Dim DTbnk As DataTable
                        Dim bnk As Integer = 0
                        sqlkomut = ""
                        sqlkomut = "Select a_tur, a_id, a_mebla"
                        sqlkomut = sqlkomut & " FROM " & lannolix.eyazdll4.KUL.tper & "nakitgc"
                        sqlkomut = sqlkomut & " WHERE a_tur=65 And a_kkt_mas=" & Dekont_id & ""
                        DTbnk = lannolix.eyazdll4.SQL_TABLO(sqlkomut, "T", False, False, False)

                        For bnk = 0 To DTbnk.Rows.Count - 1
                            sqlkomut = ""
                            sqlkomut = "Select MAX(a_sira) As EB"
                            sqlkomut = sqlkomut & " FROM " & lannolix.eyazdll4.KUL.tper & "faturakapat"
                            sqlkomut = sqlkomut & " WHERE(a_ftur = " & ftur & ") And (a_fid = " & fid & ")"
                            dtsira = lannolix.eyazdll4.SQL_TABLO(sqlkomut, "T", False, False, False)

                            sira = lannolix.eyazdll4.NULN(dtsira, 0, "EB") + 1

                            sqlkomut = "INSERT INTO " & lannolix.eyazdll4.KUL.tper & "faturakapat (a_ftur, a_fid, a_sira, a_evrak, a_refid, a_etur, a_eid, a_cstur, a_masterid, a_cihazid, a_tarih, a_ack, a_tutar)"
                            sqlkomut = sqlkomut & " VALUES "
                            sqlkomut = sqlkomut & " ( "
                            sqlkomut = sqlkomut & " " & ftur & ", "
                            sqlkomut = sqlkomut & " " & fid & ", "
                            sqlkomut = sqlkomut & " " & sira & ", "
                            sqlkomut = sqlkomut & " N'Banka Tahsil', "
                            sqlkomut = sqlkomut & " " & BankaId & ", "
                            sqlkomut = sqlkomut & " " & Dekont_tur & ", "
                            sqlkomut = sqlkomut & " " & lannolix.eyazdll4.NULN(DTbnk, bnk, "a_id") & ", "
                            sqlkomut = sqlkomut & " '" & "" & "', "
                            sqlkomut = sqlkomut & " " & 0 & ", "
                            sqlkomut = sqlkomut & " " & 0 & ", "
                            sqlkomut = sqlkomut & " '" & TR2UK(TTAR.TARIH) & "' , "
                            sqlkomut = sqlkomut & " N'Banka Tahsilat Fatura İçin', "
                            sqlkomut = sqlkomut & " " & lannolix.eyazdll4.NULD(DTbnk, bnk, "a_mebla") & " "
                            sqlkomut = sqlkomut & " ) "
                            SQL_KOS(sqlkomut, False)
                        Next
                    Else
                        ' A type 74 payment is linked as a single row carrying the voucher id and
                        ' the whole bank amount.
                        sqlkomut = ""
                        sqlkomut = "Select MAX(a_sira) As EB"
                        sqlkomut = sqlkomut & " FROM " & lannolix.eyazdll4.KUL.tper & "faturakapat"
                        sqlkomut = sqlkomut & " WHERE(a_ftur = " & ftur & ") And (a_fid = " & fid & ")"
                        dtsira = lannolix.eyazdll4.SQL_TABLO(sqlkomut, "T", False, False, False)

                        sira = lannolix.eyazdll4.NULN(dtsira, 0, "EB") + 1

                        sqlkomut = "INSERT INTO " & lannolix.eyazdll4.KUL.tper & "faturakapat (a_ftur, a_fid, a_sira, a_evrak, a_refid, a_etur, a_eid, a_cstur, a_masterid, a_cihazid, a_tarih, a_ack, a_tutar)"
                        sqlkomut = sqlkomut & " VALUES "
                        sqlkomut = sqlkomut & " ( "
                        sqlkomut = sqlkomut & " " & ftur & ", "
                        sqlkomut = sqlkomut & " " & fid & ", "
                        sqlkomut = sqlkomut & " " & sira & ", "
                        sqlkomut = sqlkomut & " N'Banka Ödeme', "
                        sqlkomut = sqlkomut & " " & BankaId & ", "
                        sqlkomut = sqlkomut & " " & Dekont_tur & ", "
                        sqlkomut = sqlkomut & " " & Dekont_id & ", "
                        sqlkomut = sqlkomut & " '" & "" & "', "
                        sqlkomut = sqlkomut & " " & 0 & ", "
                        sqlkomut = sqlkomut & " " & 0 & ", "
                        sqlkomut = sqlkomut & " '" & TR2UK(TTAR.TARIH) & "' , "
                        sqlkomut = sqlkomut & " N'Banka Ödemesi Fatura İçin', "
                        sqlkomut = sqlkomut & " " & (BankaTutari) & " "
                        sqlkomut = sqlkomut & " ) "
                        SQL_KOS(sqlkomut, False)


                    End If
                End If
sonraki:

            Next

            ' An Efatura value of 2 on the header sends the invoice as e-archive, and any other
            ' value sends it as e-invoice. A non-empty result counts as success and is handed to
            ' the viewer as its URL.
            Dim eft As String = ""


            If F.Fatura_Baslik.Efatura = 2 Then
                eft = EArsivGonder(ftur, fid)
            Else

                eft = EFaturaGonder(ftur, fid)
            End If


            If eft <> "" Then

                ' The invoice is kept even if showing the document fails. Control then falls
                ' through to the success exit, which sets Me.Tag to "1".
                Try
                    Dim EFaturaGosterici As New EFaturaGoster With {.MyUrl = eft, .FATID = fid, .FATTUR = ftur, .MyTur = "C", .FATURATUR = "E-ARŞİV", .Yazdir = True}

                    EFaturaGosterici.ShowDialog()
                    EFaturaGosterici.Dispose()
                Catch ex As Exception
                    Me.Tag = "1"
                    Me.Visible = False

                    Tekrar = False
                End Try
            Else


                ' An empty send result undoes everything after approval, driven by this invoice's
                ' faturakapat rows. Cash vouchers (29, 30) are deleted directly; bank vouchers
                ' (65, 74) take one of two paths, chosen by their nakitgc a_kkt_mas value.
                sqlkomut = "SELECT * FROM " & lannolix.eyazdll4.KUL.tper & "faturakapat WHERE a_fid = " & fid & " AND a_ftur = " & ftur
                Dim BAGR As DataTable
                BAGR = lannolix.eyazdll4.SQL_TABLO(sqlkomut, "T", False, False, False)
                Dim bsat As Integer = 0
                For bsat = 0 To BAGR.Rows.Count - 1
                    Select Case lannolix.eyazdll4.NULN(BAGR, bsat, "a_etur")
                        Case 29, 30

                            Dim BD As New XKasa_Dekontlari

                            BD.Dekont_Sil(lannolix.eyazdll4.NULN(BAGR, bsat, "a_etur"), lannolix.eyazdll4.NULN(BAGR, bsat, "a_eid"))
                        Case 65, 74
                            Dim Kkt_Detay As DataTable
                            sqlkomut = ""
                            sqlkomut = "SELECT  a_tur, a_id, a_gc, a_kasa_id, a_cari_id, a_banka_id, a_personel_id, a_islemno, a_belgeno, a_ref_id, a_tarih, a_ack, a_mebla, a_odenen, a_yer, a_yerid, a_yertur, "
                            sqlkomut = sqlkomut & " a_odyer, a_odid, a_cuser, a_cdate, a_ctime, a_muser, a_mdate, a_mtime, a_bloke, a_did, a_dtut, a_dkur, mf_tur, mf_id, a_vtarih, a_tip, a_cka, a_ckasa_id,"
                            sqlkomut = sqlkomut & " a_masmer, a_masyer, a_sube_id, a_tektal, a_taksay, a_var_id, a_hplan_id, a_ttarih, mft_tur, mft_id, a_kkt_mas, a_kkt_komy"
                            sqlkomut = sqlkomut & " FROM " & lannolix.eyazdll4.KUL.tper & "nakitgc"
                            sqlkomut = sqlkomut & " WHERE (a_tur = " & lannolix.eyazdll4.NULN(BAGR, bsat, "a_etur") & ") AND (a_id = " & lannolix.eyazdll4.NULN(BAGR, bsat, "a_eid") & ")"
                            Kkt_Detay = lannolix.eyazdll4.SQL_TABLO_2005(lannolix.eyazdll4.B_SQL, sqlkomut, "T", False, False, False, False)
                            ' A nonzero a_kkt_mas marks a card sale group. The group's customer
                            ' voucher of type 23 with that id is deleted, then every type 65
                            ' nakitgc row in the group is deleted. Otherwise the bank voucher is
                            ' deleted only if Dekont_Bul finds it.
                            If lannolix.eyazdll4.NULN(Kkt_Detay, 0, "a_kkt_mas") <> 0 Then
                                Dim DTKR As DataTable
                                Dim kr As Integer = 0
                                sqlkomut = ""
                                sqlkomut = "SELECT a_tur, a_id, a_mebla"
                                sqlkomut = sqlkomut & " FROM " & lannolix.eyazdll4.KUL.tper & "nakitgc"
                                sqlkomut = sqlkomut & " WHERE a_tur=65 AND a_kkt_mas=" & lannolix.eyazdll4.NULN(Kkt_Detay, 0, "a_kkt_mas") & ""
                                DTKR = lannolix.eyazdll4.SQL_TABLO(sqlkomut, "T", False, False, False)

                                Dim CD As New lannolix.XCari.XCari_Hesap_Dekontlari

                                CD.Dekont_Sil(23, lannolix.eyazdll4.NULN(Kkt_Detay, 0, "a_kkt_mas"))

                                sqlkomut = ""
                                sqlkomut = "DELETE "
                                sqlkomut = sqlkomut & " FROM " & lannolix.eyazdll4.KUL.tper & "nakitgc "
                                sqlkomut = sqlkomut & " WHERE a_tur= 65 AND a_kkt_mas=" & lannolix.eyazdll4.NULN(Kkt_Detay, 0, "a_kkt_mas") & ""
                                If lannolix.eyazdll4.SQL_KOS(sqlkomut) = True Then

                                End If

                            Else
                                Dim BD As New XBanka_Dekontlari
                                If BD.Dekont_Bul(lannolix.eyazdll4.NULN(BAGR, bsat, "a_etur"), lannolix.eyazdll4.NULN(BAGR, bsat, "a_eid")) = True Then
                                    BD.Dekont_Sil(lannolix.eyazdll4.NULN(BAGR, bsat, "a_etur"), lannolix.eyazdll4.NULN(BAGR, bsat, "a_eid"))
                                End If
                            End If
                    End Select
                Next
                ' The link rows are deleted only after the loop, because the loop reads them to
                ' find the vouchers.
                sqlkomut = ""
                sqlkomut = "DELETE FROM " & lannolix.eyazdll4.KUL.tper & "faturakapat"
                sqlkomut = sqlkomut & " WHERE (a_ftur = " & ftur & ") AND (a_fid = " & fid & ")"
                SQL_KOS(sqlkomut, False)

                ' The invoice is deleted only when cancelling its approval succeeds. If cancelling
                ' fails, the approved invoice stays while its vouchers and link rows are already
                ' gone.
                F.Fatura_Bul(ftur, fid)
                If F.Fatura_OnayIptal = True Then
                    F.Fatura_Bul(ftur, fid)
                    F.Fatura_Baslik.Her_Turlu_Sil = 1
                    F.Fatura_Sil()
                End If
                ' Me.Tag is set to "0" here so that a rolled-back invoice can be told apart from
                ' the "1" set on success.
                Me.Tag = "0"
                Me.Visible = False

                Tekrar = False
                Exit Sub
            End If


        Catch ex As Exception

            ' Any exception thrown after approval runs the same rollback as an empty send result
            ' and then shows the exception message. Failures before this Try were already handled
            ' by the fid and Fatura_Onayla checks.
            Dim BAGR As DataTable
            sqlkomut = "SELECT * FROM " & lannolix.eyazdll4.KUL.tper & "faturakapat WHERE a_fid = " & fid & " AND a_ftur = " & ftur
            BAGR = lannolix.eyazdll4.SQL_TABLO(sqlkomut, "T", False, False, False)
            Dim bsat As Integer = 0
            For bsat = 0 To BAGR.Rows.Count - 1
                Select Case lannolix.eyazdll4.NULN(BAGR, bsat, "a_etur")
                    Case 29, 30

                        Dim BD As New XKasa_Dekontlari
                        BD.Dekont_Sil(lannolix.eyazdll4.NULN(BAGR, bsat, "a_etur"), lannolix.eyazdll4.NULN(BAGR, bsat, "a_eid"))
                    Case 65, 74
                        'kk_tahsilat dekontu silme
                        Dim Kkt_Detay As DataTable
                        sqlkomut = ""
                        sqlkomut = "SELECT  a_tur, a_id, a_gc, a_kasa_id, a_cari_id, a_banka_id, a_personel_id, a_islemno, a_belgeno, a_ref_id, a_tarih, a_ack, a_mebla, a_odenen, a_yer, a_yerid, a_yertur, "
                        sqlkomut = sqlkomut & " a_odyer, a_odid, a_cuser, a_cdate, a_ctime, a_muser, a_mdate, a_mtime, a_bloke, a_did, a_dtut, a_dkur, mf_tur, mf_id, a_vtarih, a_tip, a_cka, a_ckasa_id,"
                        sqlkomut = sqlkomut & " a_masmer, a_masyer, a_sube_id, a_tektal, a_taksay, a_var_id, a_hplan_id, a_ttarih, mft_tur, mft_id, a_kkt_mas, a_kkt_komy"
                        sqlkomut = sqlkomut & " FROM " & lannolix.eyazdll4.KUL.tper & "nakitgc"
                        sqlkomut = sqlkomut & " WHERE (a_tur = " & lannolix.eyazdll4.NULN(BAGR, bsat, "a_etur") & ") AND (a_id = " & lannolix.eyazdll4.NULN(BAGR, bsat, "a_eid") & ")"
                        Kkt_Detay = lannolix.eyazdll4.SQL_TABLO_2005(lannolix.eyazdll4.B_SQL, sqlkomut, "T", False, False, False, False)
                        ' This repeats the card sale group handling used on the empty-send path:
                        ' the type 23 customer voucher and all type 65 rows sharing a_kkt_mas are
                        ' removed together.
                        If lannolix.eyazdll4.NULN(Kkt_Detay, 0, "a_kkt_mas") <> 0 Then
                            Dim DTKR As DataTable
                            Dim kr As Integer = 0
                            sqlkomut = ""
                            sqlkomut = "SELECT a_tur, a_id, a_mebla"
                            sqlkomut = sqlkomut & " FROM " & lannolix.eyazdll4.KUL.tper & "nakitgc"
                            sqlkomut = sqlkomut & " WHERE a_tur=65 AND a_kkt_mas=" & lannolix.eyazdll4.NULN(Kkt_Detay, 0, "a_kkt_mas") & ""
                            DTKR = lannolix.eyazdll4.SQL_TABLO(sqlkomut, "T", False, False, False)

                            Dim CD As New lannolix.XCari.XCari_Hesap_Dekontlari

                            CD.Dekont_Sil(23, lannolix.eyazdll4.NULN(Kkt_Detay, 0, "a_kkt_mas"))

                            sqlkomut = ""
                            sqlkomut = "DELETE "
                            sqlkomut = sqlkomut & " FROM " & lannolix.eyazdll4.KUL.tper & "nakitgc "
                            sqlkomut = sqlkomut & " WHERE a_tur= 65 AND a_kkt_mas=" & lannolix.eyazdll4.NULN(Kkt_Detay, 0, "a_kkt_mas") & ""
                            If lannolix.eyazdll4.SQL_KOS(sqlkomut) = True Then
                            End If
                        Else
                            Dim BD As New XBanka_Dekontlari
                            If BD.Dekont_Bul(lannolix.eyazdll4.NULN(BAGR, bsat, "a_etur"), lannolix.eyazdll4.NULN(BAGR, bsat, "a_eid")) = True Then
                                BD.Dekont_Sil(lannolix.eyazdll4.NULN(BAGR, bsat, "a_etur"), lannolix.eyazdll4.NULN(BAGR, bsat, "a_eid"))
                            End If
                        End If
                End Select
            Next
            sqlkomut = ""
            sqlkomut = "DELETE FROM " & lannolix.eyazdll4.KUL.tper & "faturakapat"
            sqlkomut = sqlkomut & " WHERE (a_ftur = " & ftur & ") AND (a_fid = " & fid & ")"
            SQL_KOS(sqlkomut, False)

            ' As on the empty-send path, the invoice is removed only if its approval can first be
            ' cancelled.
            F.Fatura_Bul(ftur, fid)
            If F.Fatura_OnayIptal = True Then
                F.Fatura_Bul(ftur, fid)
                F.Fatura_Baslik.Her_Turlu_Sil = 1
                F.Fatura_Sil()
            End If
            lannolix.eyazdll4.MKUTU("Hata : " & ex.Message, "T", "Uyarı")

            Me.Tag = "0"
            Me.Visible = False

            Tekrar = False
            Exit Sub
        End Try

        ' This is reached after a successful send, including when the viewer itself failed. The
        ' form is hidden with Me.Tag = "1" to mark the invoice as kept.
        Me.Tag = "1"
        Me.Visible = False


        Tekrar = False

    End Sub


End Class
