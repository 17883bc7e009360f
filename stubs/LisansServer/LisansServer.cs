// Stand-in for the licence server (WCF, BasicHttpBinding) on 127.0.0.1:8183: it refuses every licence call.
using System;
using System.ServiceModel;
using System.Threading;
using ELisansController;

namespace LisansServer
{
	[ServiceContract(Name = "ILisans")]
	public interface ILisans
	{
		[OperationContract] LicenseStatus ActivateLicense(string licenseCode, string licensePass, HwInfo info, ProductName productName);
		[OperationContract] LicenseStatus GetLicenseInformation(string licenseCode, string licensePass, string machineName, ref LicenseInfo licenseInformation);
		[OperationContract] bool LicenseRevocation(string licenseCode, string licensePass, HwInfo volInfo);
		[OperationContract] UpdateStatus GetUpdateInformation(string licenseCode, string licensePass, ProductName productName, ref UpdateInfo updateInformation);
		[OperationContract] bool LoadMenuList(string licenseCode, string licensePass, string volumeMd5, ref string menuList, ProductName productName);
		[OperationContract] string[] MessagesTest(HwInfo info);
	}

	public class Lisans : ILisans
	{
		public LicenseStatus ActivateLicense(string licenseCode, string licensePass, HwInfo info, ProductName productName) { return LicenseStatus.Refused; }
		public LicenseStatus GetLicenseInformation(string licenseCode, string licensePass, string machineName, ref LicenseInfo licenseInformation) { return LicenseStatus.Refused; }
		public bool LicenseRevocation(string licenseCode, string licensePass, HwInfo volInfo) { return false; }
		public UpdateStatus GetUpdateInformation(string licenseCode, string licensePass, ProductName productName, ref UpdateInfo updateInformation) { return UpdateStatus.Refused; }
		public bool LoadMenuList(string licenseCode, string licensePass, string volumeMd5, ref string menuList, ProductName productName) { return false; }
		public string[] MessagesTest(HwInfo info) { return new[] { LicenseStatus.Refused.ToString() }; }
	}

	static class Program
	{
		static void Main(string[] args)
		{
			string adres = args.Length > 0 ? args[0] : "http://127.0.0.1:8183/Lisans.svc";
			var host = new ServiceHost(typeof(Lisans));
			host.AddServiceEndpoint(typeof(ILisans), new BasicHttpBinding(), adres);
			host.Open();
			Console.WriteLine("Lisans stand-in: " + adres);
			Thread.Sleep(Timeout.Infinite);
		}
	}
}
