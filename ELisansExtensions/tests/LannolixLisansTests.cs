/*
 * Checks that the LisansAdresi app setting points LannolixLisans at a local service on port 8183.
 * It then checks that both the synchronous and the Begin/End activation return Refused there.
 */
using System.Configuration;
using ELisansController;
using ELisansExtensions;
using Xunit;

namespace ELisansExtensions.Tests
{
	public class LannolixLisansTests
	{
		[Fact]
		public void ActivateLicense_StandIn_Reddeder()
		{
			Assert.Equal("http://127.0.0.1:8183/Lisans.svc", ConfigurationManager.AppSettings["LisansAdresi"]);
			var hw = new HwInfo { ComputerName = "KASA1", HardwareInfo = "test", VolumeInfo = new VolumeInfo { VolumeNumber = "1", VolumeMd5 = "C4CA4238A0B923820DCC509A6F75849B", VolumeName = "C" } };
			var lisans = new LannolixLisans();

			Assert.Equal(LicenseStatus.Refused, lisans.ActivateLicense("KOD", "SIFRE", hw, ProductName.JetPos));
			Assert.Equal(LicenseStatus.Refused, lisans.EndActivateLicense(lisans.BeginActivateLicense("KOD", "SIFRE", hw, ProductName.JetPos, null, null)));
		}
	}
}
