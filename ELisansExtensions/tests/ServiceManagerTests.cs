/*
 * Tests three ServiceManager helpers. Zip and Unzip must round-trip Turkish text, and JetPos must
 * map to its EnumMember value. ExtractServiceConfiguration must write WebServiceConfiguration.txt
 * beside the executable, with a basic HTTP binding and an endpoint.
 */
using System.IO;
using System.Windows.Forms;
using ELisansController;
using Xunit;

namespace ELisansExtensions.Tests
{
	public class ServiceManagerTests
	{
		[Fact]
		public void ZipUnzip_TurkceMetin_AyniDoner()
		{
			string metin = "Güncelleme notları: ĞÜŞİÖÇ ğüşıöç — satış, iade, tahsilat\r\n";
			byte[] zip = ServiceManager.Zip(metin);

			// 0x1f 0x8b is the gzip magic number, so Zip output must be gzip data rather than a
			// zip archive.
			Assert.Equal(new byte[] { 0x1f, 0x8b }, new[] { zip[0], zip[1] });
			Assert.Equal(metin, ServiceManager.Unzip(zip));
		}

		[Fact]
		public void GetUrunName_EnumMemberDegeriniVerir()
		{
			Assert.Equal("JETPOS", ProductName.JetPos.GetUrunName());
		}

		[Fact]
		public void ExtractServiceConfiguration_DosyayaYazar()
		{
			string dosya = Application.StartupPath + "\\WebServiceConfiguration.txt";
			try
			{
				Assert.True(ServiceManager.ExtractServiceConfiguration());
				string icerik = File.ReadAllText(dosya);
				Assert.Contains("<basicHttpBinding>", icerik);
				Assert.Contains("address=\"http://www.license.example/Lisans.svc\"", icerik);
				Assert.Contains("bindingConfiguration=\"BasicHttpBinding_Lisans\"", icerik);
			}
			finally
			{
				File.Delete(dosya);
			}
		}
	}
}
