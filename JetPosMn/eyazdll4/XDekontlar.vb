' Cash and bank vouchers: rows of the period's nakitgc table keyed by (a_tur, a_id).

Friend Module Nakit_Islemleri
    Friend Const NAKIT_KOLON As String = "a_tur, a_id, a_gc, a_kasa_id, a_cari_id, a_banka_id, a_islemno, a_belgeno, a_ref_id, a_tarih, a_ack, a_mebla, a_yer, a_yerid, a_yertur, a_cuser, a_cdate, a_ctime, a_bloke, a_did, a_dtut, a_dkur, a_vtarih, a_ckasa_id, a_masmer, a_masyer, a_sube_id, a_ttarih, a_tektal, a_taksay, a_kkt_mas"

    ''' <summary>Payments out (30 cash, 74 bank) are "C", the rest "G".</summary>
    Friend Function Nakit_GC(ByVal tur As Long) As String
        Return If(tur = 30 Or tur = 74, "C", "G")
    End Function

    Friend Function Nakit_Sil(ByVal tur As Long, ByVal id As Long) As String
        Return Tx_Yap(Sub(tr) Tx_Kos(tr, "DELETE FROM " & KUL.tper & "nakitgc WHERE a_tur = @p0 AND a_id = @p1", tur, id))
    End Function
End Module

''' <summary>What the cash and bank vouchers share: the fields of their nakitgc row, writing it and deleting a voucher.</summary>
Public MustInherit Class Nakit_Dekont
    Public V00_id, V00_tur As Long
    Public V00_TurAdi As String = ""
    Public V01_Cari_Id, V01_Kasa_Id As Long
    Public V02_IslemNosu As String = ""
    Public V03_BelgeNosu As String = ""
    Public V04_RefId As Long
    Public V05_Tarihi As String = ""
    Public V05_VadeTarihi As String = ""
    Public V06_Aciklama As String = ""
    Public V07_Tutar As Double
    Public V08_IslemYeri As String = ""
    Public V09_YerTur, V10_YerId, V11_Dovid As Long
    Public V12_Dovkur As Double = 1
    Public V13_Dovtut As Double
    Public V14_MasMer, V14_MasYer, V15_SubeId As Long
    Public Hata_text As String = ""

    ''' <summary>Runs adimlar (which write the voucher and give its id) in one transaction and returns the id; 0 on failure.</summary>
    Friend Function Ekle(ByVal tur As Long, ByVal adimlar As Func(Of Islem, Long)) As Long
        Dim id As Long = 0
        Hata_text = Tx_Yap(Sub(tr) id = adimlar(tr))
        If Hata_text <> "" Then Return 0
        V00_tur = tur : V00_id = id
        Return id
    End Function

    ''' <summary>Writes one nakitgc row of the voucher; the other values are the columns only one kind of voucher fills.</summary>
    Friend Sub Yaz(ByVal tr As Islem, ByVal tur As Long, ByVal id As Long, ByVal banka As Object, ByVal cuser As Long, ByVal bloke As Integer,
                   ByVal ckasa As Object, ByVal ttarih As Object, ByVal tektal As Object, ByVal taksay As Object, ByVal kkt_mas As Object)
        Tx_Ekle(tr, KUL.tper & "nakitgc", NAKIT_KOLON, tur, id, Nakit_GC(tur), V01_Kasa_Id, V01_Cari_Id, banka, V02_IslemNosu,
                V03_BelgeNosu, V04_RefId, Tarih_Deg(V05_Tarihi), V06_Aciklama, V07_Tutar, V08_IslemYeri, V10_YerId, V09_YerTur,
                cuser, Tarih_Deg(TTAR.TARIH), Saat(), bloke, V11_Dovid, V13_Dovtut, V12_Dovkur, Tarih_Deg(V05_VadeTarihi),
                ckasa, V14_MasMer, V14_MasYer, V15_SubeId, ttarih, tektal, taksay, kkt_mas)
    End Sub

    Public Function Dekont_Sil(ByVal tur As Long, ByVal id As Long) As Boolean
        Hata_text = Nakit_Sil(tur, id)
        Return Hata_text = ""
    End Function
End Class

''' <summary>Cash voucher: 29 cash receipt, 30 cash payment.</summary>
Public Class XKasa_Dekontlari
    Inherits Nakit_Dekont
    Public V01_VKasa_Id, V20_CUser As Long

    ''' <summary>Writes the voucher as type tur and returns its id; 0 on failure.</summary>
    Public Function Dekont_Ekle(ByVal tur As Long) As Long
        Return Ekle(tur, Function(tr)
                             Dim id As Long = Sonraki_Id(tr, KUL.tper & "nakitgc", tur)
                             Yaz(tr, tur, id, Nothing, V20_CUser, 0, V01_VKasa_Id, Nothing, Nothing, Nothing, Nothing)
                             Return id
                         End Function)
    End Function
End Class

''' <summary>Bank voucher: 65 card receipt, 74 payment from the bank.</summary>
Public Class XBanka_Dekontlari
    Inherits Nakit_Dekont
    Public V01_Banka_Id, V01_VBanka_Id As Long
    Public V05_TahsilTarihi As String = ""
    ''' <summary>"Tek", "Taksit" or "Diğer Banka".</summary>
    Public V16_Cekim_Turu As String = ""
    Public V17_Cekim_Taksit, V18_Bloke As Integer
    Public v26_CUser As Long

    Private Sub Banka_Yaz(ByVal tr As Islem, ByVal tur As Long, ByVal id As Long, ByVal kkt_mas As Object)
        Yaz(tr, tur, id, V01_Banka_Id, v26_CUser, V18_Bloke, Nothing, Tarih_Deg(V05_TahsilTarihi), V16_Cekim_Turu, V17_Cekim_Taksit, kkt_mas)
    End Sub

    ''' <summary>Writes the voucher as type tur and returns its id; 0 on failure. A card receipt (65) is a
    ''' customer account voucher of type 23 (the returned id) with its nakitgc row of type 65 whose a_kkt_mas
    ''' is that id.</summary>
    Public Function Dekont_Ekle(ByVal tur As Long) As Long
        Return Ekle(tur, Function(tr)
                             Dim ilk As Long = If(tur = 65, 23, tur)
                             Dim id As Long = Sonraki_Id(tr, KUL.tper & "nakitgc", ilk)
                             Banka_Yaz(tr, ilk, id, Nothing)
                             If tur = 65 Then Banka_Yaz(tr, 65, Sonraki_Id(tr, KUL.tper & "nakitgc", 65), id)
                             Return id
                         End Function)
    End Function

    ''' <summary>Loads voucher tur/id; False when there is none.</summary>
    Public Function Dekont_Bul(ByVal tur As Long, ByVal id As Long) As Boolean
        Dim dt As DataTable = Nothing
        Hata_text = Tx_Yap(Sub(tr) dt = Tx_Tablo(tr, "SELECT * FROM " & KUL.tper & "nakitgc WHERE a_tur = @p0 AND a_id = @p1", tur, id))
        If Hata_text = "" AndAlso dt.Rows.Count = 0 Then Hata_text = tur & "/" & id & " nolu dekont bulunamadı."
        If Hata_text <> "" Then Return False
        V00_tur = tur : V00_id = id
        V01_Cari_Id = NULN(dt, 0, "a_cari_id") : V01_Banka_Id = NULN(dt, 0, "a_banka_id") : V04_RefId = NULN(dt, 0, "a_ref_id")
        V06_Aciklama = NULA(dt, 0, "a_ack") : V07_Tutar = NULD(dt, 0, "a_mebla") : V11_Dovid = NULN(dt, 0, "a_did")
        V12_Dovkur = NULD(dt, 0, "a_dkur") : V13_Dovtut = NULD(dt, 0, "a_dtut") : V15_SubeId = NULN(dt, 0, "a_sube_id")
        V16_Cekim_Turu = NULA(dt, 0, "a_tektal") : V17_Cekim_Taksit = NULN(dt, 0, "a_taksay")
        Return True
    End Function
End Class
