// Stand-in for the izibiz login, e-invoice and e-archive SOAP services (plain http on 127.0.0.1) for runs and tests.
using System;
using System.Collections.Generic;
using System.IO;
using System.IO.Compression;
using System.Linq;
using System.Net;
using System.Text;
using System.Xml.Linq;

namespace IzibizServer
{
    class Hata : Exception { public Hata(string mesaj) : base(mesaj) { } }

    class Belge
    {
        public string Uuid, Id, Profil, Durum, Vkn;
        public byte[] Icerik;
    }

    static class Program
    {
        const string W = "http://schemas.i2i.com/ei/wsdl", A = "http://schemas.i2i.com/ei/wsdl/archive";
        static readonly XNamespace Soap = "http://schemas.xmlsoap.org/soap/envelope/";
        static readonly XNamespace Cbc = "urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2";

        static List<XElement> hesaplar, mukellefler;
        static readonly Dictionary<string, string> oturumlar = new Dictionary<string, string>();   // SESSION_ID -> account VKN
        static readonly Dictionary<string, Belge> belgeler = new Dictionary<string, Belge>();      // UUID -> kept document
        static long islemNo;
        static string klasor;   // where the kept documents are written, so they outlive a restart

        static void Main(string[] args)
        {
            // Arguments (all optional): port, data file, folder of the kept documents.
            int port = args.Length > 0 ? int.Parse(args[0]) : 8181;
            string veri = args.Length > 1 ? args[1] : Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "mukellefler.xml");
            var kok = XDocument.Load(veri).Root;
            hesaplar = kok.Elements("hesap").ToList();
            mukellefler = kok.Elements("mukellef").ToList();
            klasor = args.Length > 2 ? args[2] : Path.Combine(Path.GetTempPath(), "izibiz-standin");
            Directory.CreateDirectory(klasor);
            foreach (var d in Directory.GetFiles(klasor, "*.xml").Select(XDocument.Load).Select(x => x.Root))
                belgeler[(string)d.Attribute("uuid")] = new Belge { Uuid = (string)d.Attribute("uuid"), Id = (string)d.Attribute("id"),
                    Profil = (string)d.Attribute("profil"), Durum = (string)d.Attribute("durum"), Vkn = (string)d.Attribute("vkn"), Icerik = Convert.FromBase64String(d.Value) };
            var dinleyici = new HttpListener();
            dinleyici.Prefixes.Add("http://127.0.0.1:" + port + "/");
            dinleyici.Start();
            Console.WriteLine("izibiz stand-in on http://127.0.0.1:" + port + "/");
            while (true)
            {
                var c = dinleyici.GetContext();
                try { Isle(c); }
                catch (Exception e) { Console.Error.WriteLine(e); try { c.Response.StatusCode = 500; c.Response.Close(); } catch { } }
            }
        }

        static void Isle(HttpListenerContext c)
        {
            var istek = XDocument.Load(c.Request.InputStream).Root.Element(Soap + "Body").Elements().First();
            string yol = c.Request.Url.AbsolutePath.TrimEnd('/');
            string servis = yol.EndsWith("/AuthenticationWS") ? "login" : yol.EndsWith("/EInvoiceWS") ? "efatura"
                          : yol.EndsWith("/EFaturaArchive") ? "earsiv" : yol;
            XElement yanit; int kod = 200;
            try { yanit = Yonlendir(servis + ":" + istek.Name.LocalName, istek); }
            catch (Hata h)
            {
                kod = 500;
                yanit = new XElement(Soap + "Fault", new XElement("faultcode", "soap:Server"), new XElement("faultstring", h.Message),
                    new XElement("detail", new XElement(XNamespace.Get(W) + "RequestFault", new XAttribute(XNamespace.Xmlns + "ns", W),
                        Hatali(istek, h.Message).Elements())));
            }
            Console.WriteLine(servis + " " + istek.Name.LocalName + " -> " + kod);
            var zarf = new XElement(Soap + "Envelope", new XAttribute(XNamespace.Xmlns + "soap", Soap), new XElement(Soap + "Body", yanit));
            var bayt = new UTF8Encoding(false).GetBytes("<?xml version=\"1.0\" encoding=\"utf-8\"?>" + zarf.ToString(SaveOptions.DisableFormatting));
            c.Response.StatusCode = kod;
            c.Response.ContentType = "text/xml; charset=utf-8";
            c.Response.ContentLength64 = bayt.Length;
            c.Response.OutputStream.Write(bayt, 0, bayt.Length);
            c.Response.Close();
        }

        static void Sakla(Belge b)
        {
            belgeler[b.Uuid] = b;
            new XElement("belge", new XAttribute("uuid", b.Uuid), new XAttribute("id", b.Id), new XAttribute("profil", b.Profil ?? ""),
                new XAttribute("durum", b.Durum), new XAttribute("vkn", b.Vkn ?? ""), Convert.ToBase64String(b.Icerik)).Save(Path.Combine(klasor, b.Uuid + ".xml"));
        }

        static XElement Yonlendir(string islem, XElement istek)
        {
            switch (islem)
            {
                case "login:LoginRequest": return Giris(istek);
                case "login:LogoutRequest":
                    oturumlar.Remove(Oturum(istek));
                    return Yanit(W, "LogoutResponse", Basarili(istek));
                case "login:CheckUserRequest": return KullaniciSorgula(istek);
                case "efatura:SendInvoiceRequest": return FaturaGonder(istek, "SendInvoiceResponse");
                case "efatura:LoadInvoiceRequest": return FaturaGonder(istek, "LoadInvoiceResponse");
                case "efatura:GetInvoiceStatusRequest": return FaturaDurum(istek);
                case "earsiv:ArchiveInvoiceExtendedRequest": return ArsiveYaz(istek);
                case "earsiv:GetEArchiveInvoiceStatusRequest": return ArsivDurum(istek);
                case "earsiv:CancelEArchiveInvoiceRequest": return ArsivIptal(istek);
            }
            throw new Hata("Desteklenmeyen işlem: " + islem);
        }

        static XElement Yanit(string ns, string ad, params object[] icerik) =>
            new XElement(XNamespace.Get(ns) + ad, new XAttribute(XNamespace.Xmlns + "ns", ns), icerik);

        static string Baslik(XElement istek, string alan) => (string)istek.Element("REQUEST_HEADER")?.Element(alan) ?? "";

        static XElement Basarili(XElement istek) => new XElement("REQUEST_RETURN", new XElement("INTL_TXN_ID", ++islemNo),
            new XElement("CLIENT_TXN_ID", Baslik(istek, "CLIENT_TXN_ID")), new XElement("RETURN_CODE", 0));

        static XElement Hatali(XElement istek, string mesaj) => new XElement("ERROR_TYPE", new XElement("INTL_TXN_ID", ++islemNo),
            new XElement("CLIENT_TXN_ID", Baslik(istek, "CLIENT_TXN_ID")), new XElement("ERROR_CODE", 10000), new XElement("ERROR_SHORT_DES", mesaj));

        /// <summary>The session's account VKN; a request without a live session is refused.</summary>
        static string Oturum(XElement istek)
        {
            if (!oturumlar.TryGetValue(Baslik(istek, "SESSION_ID"), out var vkn)) throw new Hata("Geçersiz oturum");
            return vkn;
        }

        static XElement Giris(XElement istek)
        {
            var hesap = hesaplar.FirstOrDefault(h => (string)h.Attribute("kullanici") == (string)istek.Element("USER_NAME")
                                                  && (string)h.Attribute("sifre") == (string)istek.Element("PASSWORD"));
            if (hesap == null) throw new Hata("Kullanıcı adı veya şifre hatalı");
            string oturum = Guid.NewGuid().ToString("N");
            oturumlar[oturum] = (string)hesap.Attribute("vkn");
            return Yanit(W, "LoginResponse", new XElement("SESSION_ID", oturum));
        }

        static IEnumerable<XElement> Kayitlar(string vkn) => mukellefler.Where(m => (string)m.Attribute("vkn") == vkn);

        static XElement KullaniciSorgula(XElement istek)
        {
            Oturum(istek);
            string vkn = (string)istek.Element("USER")?.Element("IDENTIFIER") ?? "";
            return Yanit(W, "CheckUserResponse", Kayitlar(vkn).Select(m => new XElement("USER",
                new XElement("IDENTIFIER", vkn), new XElement("ALIAS", (string)m.Attribute("alias")),
                new XElement("TITLE", (string)m.Attribute("unvan")), new XElement("TYPE", (string)m.Attribute("tur")),
                new XElement("UNIT", (string)m.Attribute("birim")))));
        }

        /// <summary>The UBL document inside a content element (zipped when the header says COMPRESSED=Y).</summary>
        static Belge Coz(XElement istek, XElement icerik)
        {
            if (icerik == null || icerik.Value.Trim() == "") throw new Hata("Belge içeriği boş");
            byte[] bayt = Convert.FromBase64String(icerik.Value);
            if (Baslik(istek, "COMPRESSED") == "Y")
                using (var zip = new ZipArchive(new MemoryStream(bayt)))
                using (var s = zip.Entries.First().Open())
                {
                    var m = new MemoryStream(); s.CopyTo(m); bayt = m.ToArray();
                }
            XElement ubl;
            try { ubl = XDocument.Load(new MemoryStream(bayt)).Root; }
            catch (Exception e) { throw new Hata("Belge okunamadı: " + e.Message); }
            var b = new Belge { Icerik = bayt, Id = (string)ubl.Element(Cbc + "ID"), Uuid = (string)ubl.Element(Cbc + "UUID"),
                                Profil = (string)ubl.Element(Cbc + "ProfileID") };
            if (ubl.Name.LocalName != "Invoice" || string.IsNullOrEmpty(b.Id) || string.IsNullOrEmpty(b.Uuid))
                throw new Hata("Belge bir UBL faturası değil (Invoice, ID, UUID)");
            if (belgeler.ContainsKey(b.Uuid)) throw new Hata("Bu ETTN ile belge zaten var: " + b.Uuid);
            var alici = ubl.Elements().FirstOrDefault(e => e.Name.LocalName == "AccountingCustomerParty");
            b.Vkn = (string)alici?.Descendants(Cbc + "ID").FirstOrDefault(e => (string)e.Attribute("schemeID") == "VKN" || (string)e.Attribute("schemeID") == "TCKN");
            return b;
        }

        static XElement FaturaGonder(XElement istek, string yanit)
        {
            string vkn = Oturum(istek);
            var gonderen = istek.Element("SENDER");
            var alici = istek.Element("RECEIVER");
            if (gonderen != null && (string)gonderen.Attribute("vkn") != vkn) throw new Hata("Gönderici oturumun firması değil");
            foreach (var fatura in istek.Elements("INVOICE"))
            {
                var b = Coz(istek, fatura.Element("CONTENT"));
                if (b.Profil == "EARSIVFATURA") throw new Hata("e-Arşiv belgesi e-Fatura olarak gönderilemez");
                if (alici != null)
                {
                    string alias = (string)alici.Attribute("alias") ?? "";
                    if (!Kayitlar((string)alici.Attribute("vkn")).Any(m => alias == "" || (string)m.Attribute("alias") == alias))
                        throw new Hata("Alıcı e-Fatura kullanıcısı değil: " + (string)alici.Attribute("vkn"));
                    if (b.Vkn != (string)alici.Attribute("vkn")) throw new Hata("Alıcı belgedeki müşteri değil");
                }
                b.Durum = alici != null ? "SUCCEED" : "LOAD";
                Sakla(b);
            }
            return Yanit(W, yanit, Basarili(istek));
        }

        static XElement FaturaDurum(XElement istek)
        {
            Oturum(istek);
            string uuid = (string)istek.Element("INVOICE")?.Attribute("UUID") ?? "";
            if (!belgeler.TryGetValue(uuid, out var b) || b.Profil == "EARSIVFATURA") throw new Hata("Fatura bulunamadı: " + uuid);
            return Yanit(W, "GetInvoiceStatusResponse", new XElement("INVOICE_STATUS", new XAttribute("ID", b.Id), new XAttribute("UUID", b.Uuid),
                new XElement("STATUS", b.Durum)));
        }

        static XElement ArsiveYaz(XElement istek)
        {
            try
            {
                Oturum(istek);
                var ozellik = istek.Element("ArchiveInvoiceExtendedContent")?.Element("INVOICE_PROPERTIES");
                var b = Coz(istek, ozellik?.Element("INVOICE_CONTENT"));
                if (b.Profil != "EARSIVFATURA") throw new Hata("Belge e-Arşiv faturası değil: " + b.Profil);
                b.Durum = "100";
                Sakla(b);
                return Yanit(A, "ArchiveInvoiceExtendedResponse", Basarili(istek), new XElement("INVOICE_ID", b.Id));
            }
            catch (Exception e) when (e is Hata || e is FormatException || e is InvalidDataException)
            {
                return Yanit(A, "ArchiveInvoiceExtendedResponse", Hatali(istek, e.Message));
            }
        }

        static XElement ArsivDurum(XElement istek)
        {
            Oturum(istek);
            return Yanit(A, "GetEArchiveInvoiceStatusResponse",
                istek.Elements("UUID").Select(u => belgeler.TryGetValue(u.Value, out var b) && b.Profil == "EARSIVFATURA" ? b : null)
                     .Where(b => b != null).Select(b => new XElement("INVOICE", new XElement("HEADER",
                         new XElement("INVOICE_ID", b.Id), new XElement("PROFILE", b.Profil), new XElement("UUID", b.Uuid),
                         new XElement("STATUS", b.Durum), new XElement("STATUS_DESC", b.Durum == "201" ? "IPTAL EDILDI" : "KABUL EDILDI")))),
                Basarili(istek));
        }

        static XElement ArsivIptal(XElement istek)
        {
            try
            {
                Oturum(istek);
                foreach (var icerik in istek.Elements("CancelEArsivInvoiceContent"))
                {
                    string uuid = (string)icerik.Element("FATURA_UUID") ?? "";
                    if (!belgeler.TryGetValue(uuid, out var b) || b.Profil != "EARSIVFATURA") throw new Hata("e-Arşiv faturası bulunamadı: " + uuid);
                    if (b.Durum == "201") throw new Hata("Fatura zaten iptal edilmiş: " + uuid);
                    b.Durum = "201";
                    Sakla(b);
                }
                return Yanit(A, "CancelEArchiveInvoiceResponse", Basarili(istek));
            }
            catch (Hata h) { return Yanit(A, "CancelEArchiveInvoiceResponse", Hatali(istek, h.Message)); }
        }
    }
}
