/*
 * Sends a byte payload to a web connector service as a UBL invoice and reports the document number
 * it is given; it can also look up a recipient's label by tax number. Gonder hashes veriler with
 * MD5, sends it with the fixed type, MIME and version fields, stores the returned Oid, then polls
 * until processing ends. BelgeYanitKontrol reads the reply status for the stored vergi_TcKimlikNo
 * and Oid, so those must be set first, usually by Gonder.
 */
using System;
using System.Text;


namespace EFYS
{
    public class EFatura
    {
        public string Oid { get; set; }
        public string vergi_TcKimlikNo { get; set; }
        public string belge_No { get; set; }
        public byte[] veriler { get; set; }

        public readonly string belge_Turu = "FATURA_UBL";
        public readonly string mime_Type = "application/xml";
        public readonly string belge_Versiyon = "1.0";
        public string belge_Hash;
        public string Efyshata = "";

        public string CariSorgula(string vergino)
        {
            var client = new WellevioEFat.connectorService();
            WellevioEFat.eFaturaKullanici[] result = client.efaturaKullaniciBilgisi(vergino);
            // An empty result gives an empty string and a single entry gives its etiket. With
            // several entries, the first etiket containing "pk" (case-sensitive) wins, or an empty
            // string if none does.
            switch (result.Length)
            {
                case 0:
                    return "";
                case 1:
                    return result[0].etiket;
                default:
                    for (int i = 0; i < result.Length; i++)
                    {
                        if (result[i].etiket.IndexOf("pk") != -1)
                        {
                            return result[i].etiket;
                        }
                    }
                    return "";
            }
        }

        public int BelgeYanitKontrol()
        {
            var client = new WellevioEFat.connectorService();
            var result = client.gidenBelgeDurumSorgula(vergi_TcKimlikNo, Oid);
            return result.yanitDurumu;
        }
        public string Gonder()
        {
            belge_Hash = GetMD5Hash(veriler);
            var client = new WellevioEFat.connectorService();
            Oid = client.belgeGonder(vergi_TcKimlikNo, belge_Turu, belge_No, veriler, belge_Hash, mime_Type, belge_Versiyon);

            WellevioEFat.gidenBelgeDurum result;

            // This loop has no time limit: it queries every 5 seconds for as long as durum is 1.
            while (true)
            {
                result = client.gidenBelgeDurumSorgula(vergi_TcKimlikNo, Oid);
                if (result.durum != 1)
                {
                    break;
                }
                System.Threading.Thread.Sleep(TimeSpan.FromSeconds(5.0));
            }

            // An empty belgeNo counts as failure, so the service's aciklama goes into Efyshata and
            // an empty string is returned.
            if (string.IsNullOrEmpty(result.belgeNo))
            {
                Efyshata = result.aciklama;
                return "";
            }
            else
                return result.belgeNo;
        }
        private string GetMD5Hash(byte[] gelen)
        {
            System.Security.Cryptography.MD5 md5 = new System.Security.Cryptography.MD5CryptoServiceProvider();
            byte[] hash = md5.ComputeHash(gelen);
            StringBuilder sb = new StringBuilder();
            for (int i = 0; i < hash.Length; i++)
            {
                // "x2" writes two lowercase hex digits per byte, so the 16-byte MD5 becomes a
                // 32-character string.
                sb.Append(hash[i].ToString("x2"));
            }
            return sb.ToString();
        }
    }
}
