/*
 * Client-side implementation of the licence service contract that forwards every call, synchronous
 * or Begin/End asynchronous, unchanged to a WCF channel. The constructor builds a BasicHttpBinding
 * with raised size limits. It takes the endpoint address from the LisansAdresi app setting, or a
 * built-in fallback, and creates the single channel that every method shares. No method adds logic
 * of its own, so return values, ref values and exceptions come straight from the service and the
 * channel.
 */
using System;
using System.ServiceModel;
using ELisansController;
using ELisansExtensions.Lisans;
using System.ServiceModel.Channels;

namespace ELisansExtensions
{
	public class LannolixLisans : ELisansExtensions.Lisans.ILisans
	{
		/// <summary>
		/// Channel proxy created once in the constructor; every member dereferences it.
		/// </summary>
		private ELisansExtensions.Lisans.ILisans license = null;

		public LannolixLisans()
		{
			var binding = new BasicHttpBinding();
			// The buffer and received-message limits are kept equal, which buffered transfer on
			// BasicHttpBinding requires. Both allow messages of close to 100 MB, while the buffer
			// pool limit is about ten times smaller.
			binding.MaxBufferSize = 99999999;
			binding.MaxReceivedMessageSize = 99999999;
			binding.MaxBufferPoolSize = 9999999;

			ChannelFactory<ELisansExtensions.Lisans.ILisans> channelFactory = new ChannelFactory<ELisansExtensions.Lisans.ILisans>(binding);
			// The fallback applies only when the LisansAdresi key is absent from appSettings; a
			// present value is used as given.
			EndpointAddress endpointAddress = new EndpointAddress(System.Configuration.ConfigurationManager.AppSettings["LisansAdresi"] ?? "http://license.example/Lisans.svc");
			// CreateChannel makes no network contact; the channel opens on its first call.
			license = channelFactory.CreateChannel(endpointAddress);
		}

		public LicenseStatus ActivateLicense(string licenseCode, string licensePass, HwInfo info, ProductName productName)
		{
			return license.ActivateLicense(licenseCode, licensePass, info, productName);
		}

		/// <summary>
		/// Begin/End pairs follow the asynchronous pattern: the IAsyncResult returned here must be
		/// passed to the matching End method, which then yields the status.
		/// </summary>
		public IAsyncResult BeginActivateLicense(string licenseCode, string licensePass, HwInfo info, ProductName productName, AsyncCallback callback, object asyncState)
		{
			return  license.BeginActivateLicense(licenseCode,licensePass,info,productName,callback,asyncState);
		}

		public LicenseStatus EndActivateLicense(IAsyncResult result)
		{
			return  license.EndActivateLicense(result);
		}

		public LicenseStatus GetLicenseInformation(string licenseCode, string licensePass, string machineName, ref LicenseInfo licenseInformation)
		{
			return license.GetLicenseInformation(licenseCode, licensePass, machineName, ref licenseInformation);
		}

		/// <summary>
		/// For ref parameters, the value passed here is what gets sent to the service. The updated
		/// value only comes back through the ref argument of EndGetLicenseInformation.
		/// </summary>
		public IAsyncResult BeginGetLicenseInformation(string licenseCode, string licensePass, string machineName, ref LicenseInfo licenseInformation, AsyncCallback callback, object asyncState)
		{
			return license.BeginGetLicenseInformation(licenseCode, licensePass, machineName, ref licenseInformation, callback, asyncState);
		}

		/// <summary>
		/// The ref argument receives the licence data returned by the call that was started with
		/// this IAsyncResult.
		/// </summary>
		public LicenseStatus EndGetLicenseInformation(ref LicenseInfo licenseInformation, IAsyncResult result)
		{
			return license.EndGetLicenseInformation(ref licenseInformation, result);
		}

		public bool LicenseRevocation(string licenseCode, string licensePass, HwInfo volInfo)
		{
			return license.LicenseRevocation(licenseCode, licensePass, volInfo);
		}

		public IAsyncResult BeginLicenseRevocation(string licenseCode, string licensePass, HwInfo volInfo, AsyncCallback callback, object asyncState)
		{
			return license.BeginLicenseRevocation(licenseCode, licensePass, volInfo, callback, asyncState);
		}

		public bool EndLicenseRevocation(IAsyncResult result)
		{
			return license.EndLicenseRevocation(result);
		}

		/// <summary>
		/// Same shape as GetLicenseInformation, but keyed by product rather than by machine name,
		/// and the result is an UpdateStatus.
		/// </summary>
		public UpdateStatus GetUpdateInformation(string licenseCode, string licensePass, ProductName productName, ref UpdateInfo updateInformation)
		{
			return license.GetUpdateInformation(licenseCode, licensePass, productName, ref updateInformation);
		}

		public IAsyncResult BeginGetUpdateInformation(string licenseCode, string licensePass, ProductName productName, ref UpdateInfo updateInformation, AsyncCallback callback, object asyncState)
		{
			return license.BeginGetUpdateInformation(licenseCode, licensePass, productName, ref updateInformation, callback, asyncState);
		}

		public UpdateStatus EndGetUpdateInformation(ref UpdateInfo updateInformation, IAsyncResult result)
		{
			return license.EndGetUpdateInformation(ref updateInformation, result);
		}

		/// <summary>
		/// Identifies the machine by the volume hash string alone, not by the full HwInfo that the
		/// activation and revocation calls pass.
		/// </summary>
		public bool LoadMenuList(string licenseCode, string licensePass, string volumeMd5, ref string menuList, ProductName productName)
		{
			return license.LoadMenuList(licenseCode, licensePass, volumeMd5, ref menuList, productName);
		}

		public IAsyncResult BeginLoadMenuList(string licenseCode, string licensePass, string volumeMd5, ref string menuList, ProductName productName, AsyncCallback callback, object asyncState)
		{
			return license.BeginLoadMenuList(licenseCode, licensePass, volumeMd5, ref menuList, productName, callback, asyncState);
		}

		public bool EndLoadMenuList(ref string menuList, IAsyncResult result)
		{
			return license.EndLoadMenuList(ref menuList, result);
		}

		public string[] MessagesTest(HwInfo info)
		{
			return license.MessagesTest(info);
		}

		public IAsyncResult BeginMessagesTest(HwInfo info, AsyncCallback callback, object asyncState)
		{
			return license.BeginMessagesTest(info, callback, asyncState);
		}

		public string[] EndMessagesTest(IAsyncResult result)
		{
			return license.EndMessagesTest(result);
		}
	}
}
