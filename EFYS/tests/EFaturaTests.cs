using System;
using System.Diagnostics;
using System.IO;
using System.Net.Sockets;
using System.Text;
using System.Threading;
using Xunit;

namespace EFYS.Tests
{
    // Starts the connector stand-in when nothing listens on its port yet, and stops it afterwards.
    public class ConnectorStandIn : IDisposable
    {
        /// <summary>
        /// Stays null when a listener was already up at construction, so Dispose leaves that
        /// process running.
        /// </summary>
        private readonly Process surec;

        public ConnectorStandIn()
        {
            if (Acik()) return;
            // The path climbs five folders above the test output directory, so it depends on where
            // the build places the test binaries.
            string exe = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory,
                "../../../../../stubs/WellevioServer/bin/Release/net48/WellevioServer.exe"));
            surec = Process.Start(new ProcessStartInfo("mono", "\"" + exe + "\"") { UseShellExecute = false });
            // Checks the port up to 50 times, 200 ms apart, which is about 10 seconds. If the port
            // never opens, construction still finishes and the tests fail on their own calls.
            for (int i = 0; i < 50 && !Acik(); i++) Thread.Sleep(200);
        }

        private static bool Acik()
        {
            // Any completed connection counts as open. Only SocketException is caught, so other
            // errors propagate.
            try { using (new TcpClient("127.0.0.1", 8182)) return true; }
            catch (SocketException) { return false; }
        }

        public void Dispose()
        {
            if (surec != null && !surec.HasExited) surec.Kill();
        }
    }

    public class EFaturaTests : IClassFixture<ConnectorStandIn>
    {
        private const string Gonderen = "3333333333";

        /// <summary>
        /// Only ProfileID and the customer VKN vary between calls; the invoice ID is fixed.
        /// </summary>
        private static byte[] Fatura(string profil, string aliciVkn)
        {
            return Encoding.UTF8.GetBytes(
                "<Invoice xmlns=\"urn:oasis:names:specification:ubl:schema:xsd:Invoice-2\"" +
                " xmlns:cac=\"urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2\"" +
                " xmlns:cbc=\"urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2\">" +
                "<cbc:ProfileID>" + profil + "</cbc:ProfileID><cbc:ID>ABC2024000000001</cbc:ID>" +
                "<cac:AccountingCustomerParty><cac:Party><cac:PartyIdentification>" +
                "<cbc:ID schemeID=\"VKN\">" + aliciVkn + "</cbc:ID>" +
                "</cac:PartyIdentification></cac:Party></cac:AccountingCustomerParty></Invoice>");
        }

        /// <summary>
        /// The last row checks that a number with no registration gives an empty label rather than
        /// an exception.
        /// </summary>
        [Theory]
        [InlineData("1111111111", "urn:mail:defaultpk@ornekfirma.com.tr")]
        [InlineData("2222222222", "urn:mail:defaultpk@ikietiketli.com.tr")]
        [InlineData("9999999999", "")]
        public void CariSorgula_KayitliNumaranin_EtiketiniDoner(string vergino, string etiket)
        {
            Assert.Equal(etiket, new EFatura().CariSorgula(vergino));
        }

        [Fact]
        public void Gonder_IslenenBelgenin_NumarasiniDoner()
        {
            var e = new EFatura { vergi_TcKimlikNo = Gonderen, belge_No = "1", veriler = Fatura("TEMELFATURA", "1111111111") };
            // A processed document's number is EFY followed by 13 digits, and Efyshata stays empty
            // on success.
            Assert.Matches("^EFY[0-9]{13}$", e.Gonder());
            Assert.Equal("", e.Efyshata);
        }

        [Fact]
        public void Gonder_ReddedilenBelgede_AciklamaEfyshatada()
        {
            // Non-XML bytes are refused: Gonder returns an empty string and the refusal text goes
            // to Efyshata.
            var e = new EFatura { vergi_TcKimlikNo = Gonderen, belge_No = "2", veriler = Encoding.UTF8.GetBytes("fatura değil") };
            Assert.Equal("", e.Gonder());
            Assert.StartsWith("UBL belgesi okunamadı", e.Efyshata);
        }

        [Fact]
        public void BelgeYanitKontrol_YanitDurumunuDoner()
        {
            // BelgeYanitKontrol checks the document this instance just sent, so the send must
            // succeed first. The server then reports reply state 1 for it.
            var e = new EFatura { vergi_TcKimlikNo = Gonderen, belge_No = "3", veriler = Fatura("TICARIFATURA", "2222222222") };
            Assert.NotEqual("", e.Gonder());
            Assert.Equal(1, e.BelgeYanitKontrol());
        }
    }
}
