Imports <xmlns="urn:oasis:names:specification:ubl:schema:xsd:Invoice-2">
Imports <xmlns:cac="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2">
Imports <xmlns:cbc="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2">
Imports System.Globalization

''' <summary>
''' The e-invoice / e-archive document of a sale: Xml_Hazirla fills the header, the lines and the tax rows,
''' Fatura_XML_Olustur turns them into UBL-TR, keeps the file, sends it through the integrator and records it.
''' </summary>
Public Class X_EFatura

    ''' <summary>
    ''' Header shared by Xml_Hazirla, UBL_Olustur and Belge_Kaydet. Fatura_XML_Olustur writes the
    ''' generated number and ETTN back into it, so a second call on the same object reuses both
    ''' instead of making new ones.
    ''' </summary>
    Public Fatura_Baslik As New Veri_Baslik
    ''' <summary>
    ''' Lines in output order. Each line holds its own tax rows, so a line must be added before
    ''' MalHizmetKdv_Satirlari_Ekle can attach rows to it.
    ''' </summary>
    Public Fatura_Satirlari As New List(Of Veri_MalHizmet)
    ''' <summary>
    ''' Document-level tax rows. UBL_Olustur sends rows with code "9015" to WithholdingTaxTotal and
    ''' all others to TaxTotal, and any "9015" row here makes the type code TEVKIFAT.
    ''' </summary>
    Public Kdv_Satirlari As New List(Of Veri_KdvBilgisi)

    Public Class Veri_Baslik
        ''' <summary>
        ''' Only the value 2 lets Fatura_XML_Olustur go on to sending. With any other value the XML
        ''' file is still written, but the call returns "" with a reason.
        ''' </summary>
        Public Entegrasyon_FirmaID As Long
        Public Entegrasyon_KullaniciAdi As String = ""
        Public Entegrasyon_Sifre As String = ""
        ''' <summary>
        ''' Joined to the ETTN by plain string concatenation, so it needs its trailing separator:
        ''' "C:\EFatura\" gives "C:\EFatura\&lt;ETTN&gt;.xml".
        ''' </summary>
        Public Entegrasyon_XmlYol As String = ""
        Public Firma_MersisNo As String = ""
        Public Fatura_YazdirmaSayisi As Integer
        Public Fatura_BelgeNo As String = ""
        Public Fatura_ETTN As String = ""
        Public FaturaTevkifatId As Long
        ''' <summary>
        ''' The value 1 makes the profile IHRACAT, but only for non-e-archive sends. That gives type
        ''' code ISTISNA and a Delivery block on every line.
        ''' </summary>
        Public FaturaIhracat As Integer
        ''' <summary>
        ''' Written as the ProfileID only when the send is neither e-archive nor export.
        ''' </summary>
        Public Fatura_Turu As String = "TEMELFATURA"
        ''' <summary>
        ''' Parsed by Tarih with the current culture. Text that does not parse silently becomes
        ''' today's date, both in the XML and in the database row.
        ''' </summary>
        Public Fatura_Tarihi As String = ""
        Public Fatura_VadeTarihi As String = ""
        ''' <summary>
        ''' Must match HH:mm:ss exactly, e.g. "14:05:09". Any other text is replaced by the current
        ''' time.
        ''' </summary>
        Public Fatura_Saati As String = ""
        Public Fatura_TSET_Turu As Integer
        Public Fatura_TSET_ID As Long
        ''' <summary>
        ''' "" and "TL" both become TRY. Any other text is written as the currency code as it stands
        ''' and adds a PricingExchangeRate block.
        ''' </summary>
        Public Fatura_Dovizi As String = ""
        ''' <summary>
        ''' Starts at 1. It is written only when the currency is not TRY, with at most five
        ''' decimals, e.g. 32.123456 becomes "32.12346".
        ''' </summary>
        Public Fatura_DovizKuru As Double = 1
        Public Fatura_VergiDovizi As String = ""
        Public Fatura_VergiDovizKuru As Double
        Public Fatura_KalemDovizi As String = ""
        Public Fatura_KalemDovizKuru As Double
        Public Fatura_OdemeDovizi As String = ""
        Public Fatura_OdemeDovizKuru As Double
        Public Fatura_AlternatifOdemeDovizi As String = ""
        Public Fatura_AlternatifOdemeDovizKuru As Double
        Public Fatura_SiparisID As Long
        Public Fatura_SiparisTarihi As String = ""
        Public Fatura_IskontoNeden As String = ""
        Public Fatura_IskontoDoviz As String = ""
        Public Fatura_IskToplamTutar As Double
        Public Fatura_KdvToplamTutar As Double
        ''' <summary>
        ''' Written as PayableAmount and stored as a_tuttop.
        ''' </summary>
        Public Fatura_GenelTutar As Double
        ''' <summary>
        ''' Written as TaxInclusiveAmount, apart from the payable total.
        ''' </summary>
        Public Fatura_GenelTutarTefikatli As Double
        Public Fatura_ToplamTutar As Double
        Public Fatura_AraToplamTutar As Double
        Public Fat_IskontoOran As Double
        Public Fatura_Notu As String = ""
        Public Fatura_KalemSayisi As Long
        Public OzelMatrah As Integer
        ''' <summary>
        ''' Read index by index together with Fat_IrsTarihi, so both arrays need the same length;
        ''' empty numbers are skipped. Both start empty, so by default no despatch reference is
        ''' written.
        ''' </summary>
        Public Fat_IrsNo() As String = {}
        Public Fat_IrsTarihi() As String = {}
        Public Fat_TSetBelgeNo As String = ""
        ''' <summary>
        ''' Declared with no starting value, so these are Nothing until set. Satici_VergiNo must be
        ''' set, because UBL_Olustur reads its Length.
        ''' </summary>
        Public Satici_VergiNo, Satici_Adi, Satici_Adres, Satici_EPosta, Satici_Fax, Satici_Ilce, Satici_KapiNo,
               Satici_PostaKod, Satici_Sehir, Satici_Tel, Satici_Ulke, Satici_VergiDairesi, Satici_WebSite As String
        ''' <summary>
        ''' Musteri_TCKN is used when not empty, otherwise Musteri_VergiNo. An 11-character result
        ''' also adds a Person element split from Musteri_Adi.
        ''' </summary>
        Public Musteri_Adi, Musteri_Adres, Musteri_Eposta, Musteri_Fax, Musteri_Ilce, Musteri_KapiNo, Musteri_PostaKod,
               Musteri_Sehir, Musteri_Tel, Musteri_Ulke, Musteri_VergiDairesi, Musteri_TCKN, Musteri_VergiNo, Musteri_WebSite As String

        ' The short Fat_ names are the same values as their Fatura_ names.
        Public Property Fat_DovizKuru As Double
            Get
                Return Fatura_DovizKuru
            End Get
            Set(value As Double)
                Fatura_DovizKuru = value
            End Set
        End Property
        Public Property Fat_IskToplamTutar As Double
            Get
                Return Fatura_IskToplamTutar
            End Get
            Set(value As Double)
                Fatura_IskToplamTutar = value
            End Set
        End Property
        Public Property Fat_No As String
            Get
                Return Fatura_BelgeNo
            End Get
            Set(value As String)
                Fatura_BelgeNo = value
            End Set
        End Property
        Public Property Fat_Tarih As String
            Get
                Return Fatura_Tarihi
            End Get
            Set(value As String)
                Fatura_Tarihi = value
            End Set
        End Property
    End Class

    Public Class Veri_MalHizmet
        Public Fatura_KalemSiraNo As Integer
        Public Fatura_KalemKod As String = ""
        Public Fatura_KalemAdi As String = ""
        Public Fatura_KalemBirimKod As String = ""
        Public Fatura_KalemEFatID As Long
        ''' <summary>
        ''' Only the quantity, the net amount, the discount amount, rate and base, and the
        ''' discounted unit price are written to the XML. The other values are not read by this
        ''' class.
        ''' </summary>
        Public Fatura_KalemMiktar, Fatura_KalemBirimFiyat, Fatura_KalemIskontoluBirimFiyat, Fatura_KalemToplam, Fatura_KalemKdvsizTutar,
               Fatura_KalemAraTutar, Fatura_KalemIskTutar, Fatura_KalemIskOran, Fatura_KalemKdvOran, Fatura_KalemKdvTutar, Fatura_KalemTopKDV As Double
        Public Fatura_MenseiKod, Fatura_MenseiAdi, Fatura_CpaKod, Fatura_GtipKod As String
        Public Fatura_OzelMatrahId As Long
        Public Fatura_OzelMatrahOran As Double
        Public Fat_OzelMatrahAdi, Fat_OzelMatrahKod As String
        ''' <summary>
        ''' Read only when the profile is IHRACAT, into the line's Delivery block.
        ''' </summary>
        Public Fat_IhracatTeslim, Fat_IhracatOdeme, Fat_IhracatKabCinsi, Fat_IhracatKabNo, Fat_IhracatKabMarka, Fat_IhracatGonderim,
               Fat_IhracatGonderimDet, Fat_IhracatGTIP As String
        Public Fat_IhracatPaketAdet As Double
        ''' <summary>The line's own tax rows (MalHizmetKdv_Satirlari_Ekle).</summary>
        Public Kdv_Satirlari As New List(Of Veri_MalHizmetKdvBilgisi)
    End Class

    Public Class Veri_MalHizmetKdvBilgisi
        Public Kdv_Adlari As String = ""
        Public Kdv_VergiKodlari As String = ""
        ''' <summary>
        ''' Member names match Veri_KdvBilgisi. That is what lets the late-bound VergiToplam lambda
        ''' in UBL_Olustur read rows of either class.
        ''' </summary>
        Public Kdv_Oranlari, Kdv_Tutarlari, Kdvsiz_Tutarlari As Double
        Public Kdv_StokIDSira As Integer
        Public Kdv_StokIDleri As Long
    End Class

    Public Class Veri_KdvBilgisi
        Public Kdv_Adlari As String = ""
        Public Kdv_VergiKodlari As String = ""
        Public Kdv_Oranlari, Kdv_Tutarlari, Kdvsiz_Tutarlari As Double
        Public Kdv_OzelMatrahAdi As String = ""
        Public Kdv_OzelMatrahKodu As String = ""
    End Class

    ''' <summary>Adds a tax row to the line added last (Xml_Hazirla adds a line's rows right after the line).</summary>
    Public Sub MalHizmetKdv_Satirlari_Ekle(ByVal Satir As Veri_MalHizmetKdvBilgisi)
        ' Precondition: at least one line must already exist. On an empty list the index is -1,
        ' and the access throws ArgumentOutOfRangeException.
        Fatura_Satirlari(Fatura_Satirlari.Count - 1).Kdv_Satirlari.Add(Satir)
    End Sub

    ''' <summary>
    ''' Builds the document (a number from ArsivIDOlustur / FaturaIDOlustur when it has none), writes it to
    ''' Entegrasyon_XmlYol, sends it as an e-archive or e-invoice document and records it in efaturalar.
    ''' Returns the document's name (its ETTN, the file name without .xml), or "" with the reason in Cevap.
    ''' </summary>
    Public Function Fatura_XML_Olustur(ByVal Islem As Integer, ByVal GonderimTuru As String, ByRef Cevap As String, ByVal Ek1 As String, ByVal Ek2 As String) As String
        ' B is the same object as Fatura_Baslik, so the number and ETTN assigned below stay on the
        ' header after the call.
        Dim B = Fatura_Baslik
        Try
            ' A number is generated only when none was given, so a retry keeps the first number.
            ' E-archive and e-invoice numbers come from different functions, both fed the document
            ' date as dd.MM.yyyy.
            If B.Fatura_BelgeNo = "" Then
                If GonderimTuru = "E-ARŞİV" Then
                    B.Fatura_BelgeNo = ArsivIDOlustur(Tarih(B.Fatura_Tarihi).ToString("dd.MM.yyyy"))
                Else
                    B.Fatura_BelgeNo = FaturaIDOlustur(Tarih(B.Fatura_Tarihi).ToString("dd.MM.yyyy"))
                End If
            End If
            ' A new GUID is made only when the ETTN is empty. It serves as the UUID in the XML,
            ' the file name, the a_uid column and the return value.
            If B.Fatura_ETTN = "" Then B.Fatura_ETTN = Guid.NewGuid.ToString()
            ' The number and ETTN must be set before this call, because both are embedded in the
            ' XML.
            Dim Dosya As Byte() = UBL_Olustur(GonderimTuru)
            IO.Directory.CreateDirectory(B.Entegrasyon_XmlYol)
            ' The file is written before anything is sent, so it exists on disk even when sending
            ' fails or is refused.
            IO.File.WriteAllBytes(B.Entegrasyon_XmlYol & B.Fatura_ETTN & ".xml", Dosya)
            ' The bytes carry no BOM, so this string starts directly with the XML declaration.
            Dim Xml As String = Text.Encoding.UTF8.GetString(Dosya)

            If B.Entegrasyon_FirmaID <> 2 Then
                Cevap = "Entegratör firma tanımlı değil"
                Return ""
            End If
            Dim IZ As New IzibizEFatura
            ' login runs before the inner Try, so the Finally logout covers only the calls made
            ' after login returned.
            IZ.login(B.Entegrasyon_KullaniciAdi, B.Entegrasyon_Sifre)
            Try
                If GonderimTuru = "E-ARŞİV" Then
                    Cevap = IZ.SendEarchive(Xml, B.Musteri_Eposta)
                    ' Only this exact reply text counts as success. Any other reply is handed back
                    ' in Cevap, and nothing is recorded.
                    If Cevap <> "Yükleme Başarılı" Then Return ""
                Else
                    ' VB compares Nothing as equal to "", so an unset TCKN also falls back to the
                    ' tax number.
                    Dim Alici As String = If(B.Musteri_TCKN <> "", B.Musteri_TCKN, B.Musteri_VergiNo)
                    ' An empty label means the recipient is not an e-invoice user, and the
                    ' document is not sent.
                    Dim Etiket As String = IZ.CheckUserByIdentifierToMail(Alici)
                    If Etiket = "" Then
                        Cevap = Alici & " e-Fatura kullanıcısı değil"
                        Return ""
                    End If
                    ' Success is assumed once this returns without throwing. An exception goes
                    ' through the Finally and then to the outer Catch.
                    IZ.sendInvoice(B.Satici_VergiNo, "", Alici, Etiket, Xml, B.Fatura_TSET_Turu, B.Fatura_TSET_ID)
                    Cevap = "Gönderim Başarılı"
                End If
            Finally
                ' Runs on both early Returns and on exceptions, so the session is closed on every
                ' path after login.
                IZ.logout()
            End Try

            ' Reached only after a successful send. Tur is 2 for e-archive and 1 for everything
            ' else.
            Belge_Kaydet(If(GonderimTuru = "E-ARŞİV", 2, 1), Dosya)
            Return B.Fatura_ETTN
        Catch ex As Exception
            ' Every failure ends here with its message as the reason: a missing seller number,
            ' file I/O, the integrator calls or the database insert.
            Cevap = ex.Message
            Return ""
        End Try
    End Function

    ''' <summary>Records the sent document in efaturalar (outgoing, a_tur 2 e-archive / 1 e-invoice) with its file.</summary>
    Private Sub Belge_Kaydet(ByVal Tur As Integer, ByVal Dosya As Byte())
        Dim B = Fatura_Baslik
        ' Values bind to @p0..@p14 by position, so their order must follow the column list. a_gc
        ' is always "C", a_durum is always 0, and the note is cut to its first 1000 characters.
        SQL_Param(B_SQL, "INSERT INTO " & KUL.tfrm & "efaturalar (a_gc, a_tur, a_uid, a_bno, a_unvan, a_tarih, a_ack, a_tuttop," &
                         " a_kdvtop, a_isktop, a_durum, a_tsettur, a_tsetid, a_yazdirmasayisi, a_dosya)" &
                         " VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12, @p13, @p14)",
                  "C", Tur, B.Fatura_ETTN, B.Fatura_BelgeNo, B.Musteri_Adi, Tarih(B.Fatura_Tarihi), Left(B.Fatura_Notu, 1000),
                  B.Fatura_GenelTutar, B.Fatura_KdvToplamTutar, B.Fatura_IskToplamTutar, 0, B.Fatura_TSET_Turu,
                  B.Fatura_TSET_ID, B.Fatura_YazdirmaSayisi, Dosya)
    End Sub

    ''' <summary>
    ''' Never throws. Empty or unparseable text gives today's date, so "" returns Date.Today.
    ''' </summary>
    Private Shared Function Tarih(ByVal Metin As String) As Date
        Dim d As Date
        If Date.TryParse(Metin, d) Then Return d
        Return Date.Today
    End Function

    ''' <summary>
    ''' Invariant culture keeps a point as the decimal separator whatever the machine's settings.
    ''' For example, 1234.5 with "0.00" gives "1234.50", and 18 with "0.##" gives "18".
    ''' </summary>
    Private Shared Function S(ByVal Deger As Double, Optional ByVal Bicim As String = "0.00") As String
        Return Deger.ToString(Bicim, CultureInfo.InvariantCulture)
    End Function

    ''' <summary>The UBL-TR 2.1 invoice, UTF-8, its XML declaration on a line of its own.</summary>
    Private Function UBL_Olustur(ByVal GonderimTuru As String) As Byte()
        Dim B = Fatura_Baslik
        ' For example, "" or "TL" gives "TRY", and "USD" stays "USD". The same code goes into
        ' every currencyID attribute.
        Dim PB As String = If(B.Fatura_Dovizi = "" OrElse B.Fatura_Dovizi = "TL", "TRY", B.Fatura_Dovizi)
        ' E-archive takes precedence over export: "E-ARŞİV" with FaturaIhracat = 1 still gives
        ' EARSIVFATURA. Only a non-e-archive export gives IHRACAT; everything else uses
        ' Fatura_Turu.
        Dim Profil As String = If(GonderimTuru = "E-ARŞİV", "EARSIVFATURA", If(B.FaturaIhracat = 1, "IHRACAT", B.Fatura_Turu))
        ' The header rows are split once here. The type code looks only at these header rows, not
        ' at the lines' own tax rows.
        Dim Tevkifat = Kdv_Satirlari.Where(Function(k) k.Kdv_VergiKodlari = "9015").ToList()
        Dim Vergiler = Kdv_Satirlari.Where(Function(k) k.Kdv_VergiKodlari <> "9015").ToList()
        Dim Saat As Date
        ' An unparseable time falls back to Date.Now, and only its HH:mm:ss part is written as
        ' IssueTime.
        If Not Date.TryParseExact(B.Fatura_Saati, "HH:mm:ss", CultureInfo.InvariantCulture, DateTimeStyles.None, Saat) Then Saat = Date.Now
        ' The scheme is chosen by length alone: 11 characters gives TCKN, anything else (e.g. 10
        ' digits) gives VKN. A Nothing number throws on Length.
        Dim Vkn As Func(Of String, XElement) = Function(No) <cac:PartyIdentification><cbc:ID schemeID=<%= If(No.Length = 11, "TCKN", "VKN") %>><%= No %></cbc:ID></cac:PartyIdentification>
        ' Seller and customer go through the same helpers, so both parties share one element
        ' shape. Nothing arguments give empty elements.
        Dim Adres As Func(Of String, String, String, String, String, String, XElement) =
            Function(Cadde, KapiNo, Ilce, Sehir, PostaKod, Ulke) _
                <cac:PostalAddress>
                    <cbc:StreetName><%= Cadde %></cbc:StreetName>
                    <cbc:BuildingNumber><%= KapiNo %></cbc:BuildingNumber>
                    <cbc:CitySubdivisionName><%= Ilce %></cbc:CitySubdivisionName>
                    <cbc:CityName><%= Sehir %></cbc:CityName>
                    <cbc:PostalZone><%= PostaKod %></cbc:PostalZone>
                    <cac:Country><cbc:Name><%= Ulke %></cbc:Name></cac:Country>
                </cac:PostalAddress>
        ' Always emits all three elements, empty when a value is missing.
        Dim Iletisim As Func(Of String, String, String, XElement) = Function(Tel, Fax, Eposta) _
            <cac:Contact><cbc:Telephone><%= Tel %></cbc:Telephone><cbc:Telefax><%= Fax %></cbc:Telefax><cbc:ElectronicMail><%= Eposta %></cbc:ElectronicMail></cac:Contact>
        ' Builds TaxTotal or WithholdingTaxTotal in the cac namespace, with members read
        ' late-bound so rows of both tax classes fit. TaxAmount is the sum of the rows, and each
        ' row adds a TaxSubtotal. An empty set gives 0.00 with no subtotal; Percent 18 prints "18"
        ' and 0.5 prints "0.5".
        Dim VergiToplam As Func(Of String, IEnumerable(Of Object), XElement) = Function(Eleman, Satirlar) _
            <<%= GetXmlNamespace(cac) + Eleman %>>
                <cbc:TaxAmount currencyID=<%= PB %>><%= S(Satirlar.Sum(Function(k) CDbl(k.Kdv_Tutarlari))) %></cbc:TaxAmount>
                <%= From k In Satirlar Select
                    <cac:TaxSubtotal>
                        <cbc:TaxableAmount currencyID=<%= PB %>><%= S(k.Kdvsiz_Tutarlari) %></cbc:TaxableAmount>
                        <cbc:TaxAmount currencyID=<%= PB %>><%= S(k.Kdv_Tutarlari) %></cbc:TaxAmount>
                        <cbc:Percent><%= S(k.Kdv_Oranlari, "0.##") %></cbc:Percent>
                        <cac:TaxCategory><cac:TaxScheme><cbc:Name><%= k.Kdv_Adlari %></cbc:Name><cbc:TaxTypeCode><%= k.Kdv_VergiKodlari %></cbc:TaxTypeCode></cac:TaxScheme></cac:TaxCategory>
                    </cac:TaxSubtotal> %>
            </>
        Dim MusteriNo As String = If(B.Musteri_TCKN <> "", B.Musteri_TCKN, B.Musteri_VergiNo)
        ' The trimmed name is split at its last space for the Person element: "X Y Z" gives
        ' FirstName "X Y" and FamilyName "Z". A single word gives an empty FamilyName. PartyName
        ' still uses the untrimmed name.
        Dim Ad As String = Trim(B.Musteri_Adi)

        ' Element order follows this literal. Each If(..., Nothing) adds nothing when false, so
        ' the MERSIS id, exchange rate, withholding total, export Delivery and line discount
        ' disappear without leaving empty tags. A line discount block appears only when its amount
        ' is not 0, and each line splits its own rows by "9015" as the header does.
        Dim Fatura =
            <Invoice>
                <cbc:UBLVersionID>2.1</cbc:UBLVersionID>
                <cbc:CustomizationID>TR1.2</cbc:CustomizationID>
                <cbc:ProfileID><%= Profil %></cbc:ProfileID>
                <cbc:ID><%= B.Fatura_BelgeNo %></cbc:ID>
                <cbc:CopyIndicator>false</cbc:CopyIndicator>
                <cbc:UUID><%= B.Fatura_ETTN %></cbc:UUID>
                <cbc:IssueDate><%= Tarih(B.Fatura_Tarihi).ToString("yyyy-MM-dd") %></cbc:IssueDate>
                <cbc:IssueTime><%= Saat.ToString("HH:mm:ss") %></cbc:IssueTime>
                <cbc:InvoiceTypeCode><%= If(Profil = "IHRACAT", "ISTISNA", If(Tevkifat.Count > 0, "TEVKIFAT", "SATIS")) %></cbc:InvoiceTypeCode>
                <cbc:Note><%= B.Fatura_Notu %></cbc:Note>
                <cbc:DocumentCurrencyCode><%= PB %></cbc:DocumentCurrencyCode>
                <cbc:LineCountNumeric><%= Fatura_Satirlari.Count %></cbc:LineCountNumeric>
                <%= From i In Enumerable.Range(0, B.Fat_IrsNo.Length) Where B.Fat_IrsNo(i) <> "" Select
                    <cac:DespatchDocumentReference>
                        <cbc:ID><%= B.Fat_IrsNo(i) %></cbc:ID>
                        <cbc:IssueDate><%= Tarih(B.Fat_IrsTarihi(i)).ToString("yyyy-MM-dd") %></cbc:IssueDate>
                    </cac:DespatchDocumentReference> %>
                <cac:AccountingSupplierParty>
                    <cac:Party>
                        <cbc:WebsiteURI><%= B.Satici_WebSite %></cbc:WebsiteURI>
                        <%= Vkn(B.Satici_VergiNo) %>
                        <%= If(B.Firma_MersisNo <> "", <cac:PartyIdentification><cbc:ID schemeID="MERSISNO"><%= B.Firma_MersisNo %></cbc:ID></cac:PartyIdentification>, Nothing) %>
                        <cac:PartyName><cbc:Name><%= B.Satici_Adi %></cbc:Name></cac:PartyName>
                        <%= Adres(B.Satici_Adres, B.Satici_KapiNo, B.Satici_Ilce, B.Satici_Sehir, B.Satici_PostaKod, B.Satici_Ulke) %>
                        <cac:PartyTaxScheme><cac:TaxScheme><cbc:Name><%= B.Satici_VergiDairesi %></cbc:Name></cac:TaxScheme></cac:PartyTaxScheme>
                        <%= Iletisim(B.Satici_Tel, B.Satici_Fax, B.Satici_EPosta) %>
                    </cac:Party>
                </cac:AccountingSupplierParty>
                <cac:AccountingCustomerParty>
                    <cac:Party>
                        <cbc:WebsiteURI><%= B.Musteri_WebSite %></cbc:WebsiteURI>
                        <%= Vkn(MusteriNo) %>
                        <cac:PartyName><cbc:Name><%= B.Musteri_Adi %></cbc:Name></cac:PartyName>
                        <%= Adres(B.Musteri_Adres, B.Musteri_KapiNo, B.Musteri_Ilce, B.Musteri_Sehir, B.Musteri_PostaKod, B.Musteri_Ulke) %>
                        <cac:PartyTaxScheme><cac:TaxScheme><cbc:Name><%= B.Musteri_VergiDairesi %></cbc:Name></cac:TaxScheme></cac:PartyTaxScheme>
                        <%= Iletisim(B.Musteri_Tel, B.Musteri_Fax, B.Musteri_Eposta) %>
                        <%= If(MusteriNo.Length = 11,
                            <cac:Person>
                                <cbc:FirstName><%= If(Ad.Contains(" "), Ad.Substring(0, Ad.LastIndexOf(" ")), Ad) %></cbc:FirstName>
                                <cbc:FamilyName><%= If(Ad.Contains(" "), Ad.Substring(Ad.LastIndexOf(" ") + 1), "") %></cbc:FamilyName>
                            </cac:Person>, Nothing) %>
                    </cac:Party>
                </cac:AccountingCustomerParty>
                <%= If(PB <> "TRY",
                    <cac:PricingExchangeRate>
                        <cbc:SourceCurrencyCode><%= PB %></cbc:SourceCurrencyCode>
                        <cbc:TargetCurrencyCode>TRY</cbc:TargetCurrencyCode>
                        <cbc:CalculationRate><%= S(B.Fatura_DovizKuru, "0.#####") %></cbc:CalculationRate>
                    </cac:PricingExchangeRate>, Nothing) %>
                <%= VergiToplam("TaxTotal", Vergiler) %>
                <%= If(Tevkifat.Count > 0, VergiToplam("WithholdingTaxTotal", Tevkifat), Nothing) %>
                <cac:LegalMonetaryTotal>
                    <cbc:LineExtensionAmount currencyID=<%= PB %>><%= S(B.Fatura_ToplamTutar) %></cbc:LineExtensionAmount>
                    <cbc:TaxExclusiveAmount currencyID=<%= PB %>><%= S(B.Fatura_AraToplamTutar) %></cbc:TaxExclusiveAmount>
                    <cbc:TaxInclusiveAmount currencyID=<%= PB %>><%= S(B.Fatura_GenelTutarTefikatli) %></cbc:TaxInclusiveAmount>
                    <cbc:AllowanceTotalAmount currencyID=<%= PB %>><%= S(B.Fatura_IskToplamTutar) %></cbc:AllowanceTotalAmount>
                    <cbc:PayableAmount currencyID=<%= PB %>><%= S(B.Fatura_GenelTutar) %></cbc:PayableAmount>
                </cac:LegalMonetaryTotal>
                <%= From K In Fatura_Satirlari Select
                    <cac:InvoiceLine>
                        <cbc:ID><%= K.Fatura_KalemSiraNo %></cbc:ID>
                        <cbc:InvoicedQuantity unitCode=<%= K.Fatura_KalemBirimKod %>><%= S(K.Fatura_KalemMiktar, "0.###") %></cbc:InvoicedQuantity>
                        <cbc:LineExtensionAmount currencyID=<%= PB %>><%= S(K.Fatura_KalemKdvsizTutar) %></cbc:LineExtensionAmount>
                        <%= If(Profil = "IHRACAT",
                            <cac:Delivery>
                                <cac:DeliveryTerms><cbc:ID schemeID="INCOTERMS"><%= K.Fat_IhracatTeslim %></cbc:ID></cac:DeliveryTerms>
                                <cac:Shipment>
                                    <cbc:ID/>
                                    <cac:GoodsItem><cbc:RequiredCustomsID><%= K.Fat_IhracatGTIP %></cbc:RequiredCustomsID></cac:GoodsItem>
                                    <cac:ShipmentStage><cbc:TransportModeCode><%= K.Fat_IhracatGonderim %></cbc:TransportModeCode></cac:ShipmentStage>
                                    <cac:TransportHandlingUnit>
                                        <cac:ActualPackage>
                                            <cbc:ID><%= K.Fat_IhracatKabNo %></cbc:ID>
                                            <cbc:Quantity><%= S(K.Fat_IhracatPaketAdet, "0.###") %></cbc:Quantity>
                                            <cbc:PackagingTypeCode><%= K.Fat_IhracatKabCinsi %></cbc:PackagingTypeCode>
                                        </cac:ActualPackage>
                                    </cac:TransportHandlingUnit>
                                </cac:Shipment>
                            </cac:Delivery>, Nothing) %>
                        <%= If(K.Fatura_KalemIskTutar <> 0,
                            <cac:AllowanceCharge>
                                <cbc:ChargeIndicator>false</cbc:ChargeIndicator>
                                <cbc:MultiplierFactorNumeric><%= S(K.Fatura_KalemIskOran, "0.#####") %></cbc:MultiplierFactorNumeric>
                                <cbc:Amount currencyID=<%= PB %>><%= S(K.Fatura_KalemIskTutar) %></cbc:Amount>
                                <cbc:BaseAmount currencyID=<%= PB %>><%= S(K.Fatura_KalemAraTutar) %></cbc:BaseAmount>
                            </cac:AllowanceCharge>, Nothing) %>
                        <%= VergiToplam("TaxTotal", K.Kdv_Satirlari.Where(Function(v) v.Kdv_VergiKodlari <> "9015")) %>
                        <%= If(K.Kdv_Satirlari.Any(Function(v) v.Kdv_VergiKodlari = "9015"),
                            VergiToplam("WithholdingTaxTotal", K.Kdv_Satirlari.Where(Function(v) v.Kdv_VergiKodlari = "9015")), Nothing) %>
                        <cac:Item>
                            <cbc:Name><%= K.Fatura_KalemAdi %></cbc:Name>
                            <cac:SellersItemIdentification><cbc:ID><%= K.Fatura_KalemKod %></cbc:ID></cac:SellersItemIdentification>
                        </cac:Item>
                        <cac:Price><cbc:PriceAmount currencyID=<%= PB %>><%= S(K.Fatura_KalemIskontoluBirimFiyat, "0.#####") %></cbc:PriceAmount></cac:Price>
                    </cac:InvoiceLine> %>
            </Invoice>

        ' Collects the bytes so they can be both saved to disk and sent as text by the caller.
        Dim Akis As New IO.MemoryStream
        ' Indented with CRLF, encoded as UTF-8 without a BOM. The writer emits the XML declaration
        ' before the root element.
        Using Yazici = Xml.XmlWriter.Create(Akis, New Xml.XmlWriterSettings With {.Indent = True, .NewLineChars = vbCrLf, .Encoding = New Text.UTF8Encoding(False)})
            Fatura.Save(Yazici)
        End Using
        ' ToArray runs only after the Using block has disposed the writer, which flushes it into
        ' the stream. Read earlier, the buffer could be incomplete.
        Return Akis.ToArray()
    End Function
End Class
