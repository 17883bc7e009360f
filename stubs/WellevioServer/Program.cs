// Stand-in for the e-invoice connector SOAP service (WellevioEFat.connectorService) on http://127.0.0.1:8182/.
using System;
using System.Collections.Concurrent;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Security.Cryptography;
using System.Text;
using System.Threading;
using System.Threading.Tasks;
using System.Xml;
using System.Xml.Linq;

namespace WellevioServer
{
    // A document sent through belgeGonder. Durum: 1 işleniyor, 2 tamamlandı, 3 reddedildi.
    // YanitDurumu: 0 yanıt beklenmez (TEMELFATURA), 1 alıcının yanıtı bekleniyor (TICARIFATURA).
    class Belge
    {
        public string Vkn, Oid, BelgeNo = "", Aciklama = "";
        public int Durum = 1, YanitDurumu;
    }

    static class Program
    {
        static readonly XNamespace Soap = "http://schemas.xmlsoap.org/soap/envelope/";
        static readonly XNamespace Ns = "http://connector.efatura/";
        static readonly XNamespace Ubl = "urn:oasis:names:specification:ubl:schema:xsd:Invoice-2";
        static readonly XNamespace Cac = "urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2";
        static readonly XNamespace Cbc = "urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2";

        static ILookup<string, string> kullanicilar;
        static readonly ConcurrentDictionary<string, Belge> belgeler = new ConcurrentDictionary<string, Belge>();
        static readonly Dictionary<string, int> sayaclar = new Dictionary<string, int>();

        static void Main()
        {
            // Registered users with their labels: "tax number;label" lines, # starts a comment.
            kullanicilar = File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "kullanicilar.txt"))
                .Where(l => l.Trim().Length > 0 && !l.StartsWith("#"))
                .Select(l => l.Split(';'))
                .ToLookup(p => p[0].Trim(), p => p[1].Trim());
            var dinleyici = new HttpListener();
            dinleyici.Prefixes.Add("http://127.0.0.1:8182/");
            dinleyici.Start();
            Console.WriteLine("connector stand-in on http://127.0.0.1:8182/");
            while (true)
            {
                var ctx = dinleyici.GetContext();
                ThreadPool.QueueUserWorkItem(_ => Cevapla(ctx));
            }
        }

        static void Cevapla(HttpListenerContext ctx)
        {
            XElement cevap;
            int kod = 200;
            try
            {
                cevap = Islem(XDocument.Load(ctx.Request.InputStream).Root.Element(Soap + "Body").Elements().First());
            }
            catch (Exception ex)
            {
                kod = 500;
                cevap = new XElement(Soap + "Fault", new XElement("faultcode", "soap:Server"), new XElement("faultstring", ex.Message));
            }
            var zarf = new XElement(Soap + "Envelope", new XAttribute(XNamespace.Xmlns + "soap", Soap), new XElement(Soap + "Body", cevap));
            byte[] veri = Encoding.UTF8.GetBytes(zarf.ToString(SaveOptions.DisableFormatting));
            ctx.Response.StatusCode = kod;
            ctx.Response.ContentType = "text/xml; charset=utf-8";
            ctx.Response.ContentLength64 = veri.Length;
            ctx.Response.OutputStream.Write(veri, 0, veri.Length);
            ctx.Response.Close();
        }

        static string Arg(XElement istek, string ad)
        {
            var e = istek.Elements().FirstOrDefault(x => x.Name.LocalName == ad);
            return e == null ? "" : e.Value;
        }

        static XElement Islem(XElement istek)
        {
            string ad = istek.Name.LocalName;
            var yanit = new XElement(Ns + (ad + "Response"));
            switch (ad)
            {
                case "efaturaKullaniciBilgisi":
                    foreach (string etiket in kullanicilar[Arg(istek, "vergiTcKimlikNo")])
                        yanit.Add(new XElement("return", new XElement("etiket", etiket)));
                    return yanit;
                case "belgeGonder":
                    var belge = new Belge { Vkn = Arg(istek, "vergiTcKimlikNo"), Oid = Guid.NewGuid().ToString("N") };
                    byte[] veri = Convert.FromBase64String(Arg(istek, "veri"));
                    string hash = Arg(istek, "belgeHash");
                    belgeler[belge.Oid] = belge;
                    // Processing takes a moment; meanwhile status queries see durum 1.
                    Task.Delay(1000).ContinueWith(_ => Isle(belge, veri, hash));
                    yanit.Add(new XElement("return", belge.Oid));
                    return yanit;
                case "gidenBelgeDurumSorgula":
                    Belge b;
                    if (!belgeler.TryGetValue(Arg(istek, "belgeOid"), out b) || b.Vkn != Arg(istek, "vergiTcKimlikNo"))
                        throw new Exception("Belge bulunamadı");
                    lock (b)
                        yanit.Add(new XElement("return", new XElement("durum", b.Durum), new XElement("yanitDurumu", b.YanitDurumu),
                            new XElement("belgeNo", b.BelgeNo), new XElement("aciklama", b.Aciklama)));
                    return yanit;
                default:
                    throw new Exception("Bilinmeyen işlem: " + ad);
            }
        }

        // Checks the document and either numbers it or refuses it with a description.
        static void Isle(Belge belge, byte[] veri, string hash)
        {
            string hata = null, belgeNo = "";
            int yanitDurumu = 0;
            string md5;
            using (var m = MD5.Create())
                md5 = string.Concat(m.ComputeHash(veri).Select(x => x.ToString("x2")));
            XElement fatura = null;
            if (!string.Equals(md5, hash, StringComparison.OrdinalIgnoreCase))
                hata = "Belge hash değeri uyuşmuyor";
            else if (!kullanicilar.Contains(belge.Vkn))
                hata = "Gönderici kayıtlı e-fatura kullanıcısı değil: " + belge.Vkn;
            else
            {
                try { fatura = XDocument.Load(new MemoryStream(veri)).Root; }
                catch (XmlException ex) { hata = "UBL belgesi okunamadı: " + ex.Message; }
            }
            if (hata == null && fatura.Name != Ubl + "Invoice")
                hata = "Belge bir UBL faturası değil";
            if (hata == null)
            {
                string alici = fatura.Elements(Cac + "AccountingCustomerParty").Elements(Cac + "Party").Elements(Cac + "PartyIdentification")
                    .Elements(Cbc + "ID").Where(e => (string)e.Attribute("schemeID") == "VKN" || (string)e.Attribute("schemeID") == "TCKN")
                    .Select(e => e.Value.Trim()).FirstOrDefault() ?? "";
                if (!kullanicilar.Contains(alici))
                    hata = "Alıcı kayıtlı e-fatura kullanıcısı değil: " + alici;
                else
                {
                    yanitDurumu = (string)fatura.Element(Cbc + "ProfileID") == "TICARIFATURA" ? 1 : 0;
                    // Numbers run per sender and year: EFY + year + nine digits.
                    string yil = DateTime.Now.Year.ToString();
                    lock (sayaclar)
                    {
                        int sira;
                        sayaclar.TryGetValue(belge.Vkn + yil, out sira);
                        sayaclar[belge.Vkn + yil] = ++sira;
                        belgeNo = "EFY" + yil + sira.ToString("D9");
                    }
                }
            }
            lock (belge)
            {
                belge.BelgeNo = belgeNo;
                belge.Aciklama = hata ?? "";
                belge.YanitDurumu = yanitDurumu;
                belge.Durum = hata == null ? 2 : 3;
            }
        }
    }
}
