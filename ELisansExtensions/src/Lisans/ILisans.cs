/*
 * WCF service contract for the license service, covering activation, license and update queries,
 * revocation, loading the menu list, and a message test. Each operation appears twice: once
 * synchronous, and once as a Begin/End pair marked AsyncPattern. A client may call either form,
 * and WCF maps both to the same operation on the wire. The ref parameters are in/out: the service
 * fills in LicenseInfo, UpdateInfo or the menu string.
 */
using System;
using System.ServiceModel;
using ELisansController;

namespace ELisansExtensions.Lisans
{
	[ServiceContract]
	public interface ILisans
	{
		[OperationContract]
		LicenseStatus ActivateLicense(string licenseCode, string licensePass, HwInfo info, ProductName productName);
		[OperationContract(AsyncPattern = true)]
		IAsyncResult BeginActivateLicense(string licenseCode, string licensePass, HwInfo info, ProductName productName, AsyncCallback callback, object asyncState);
		/// <summary>
		/// End methods carry no OperationContract; WCF pairs each one with its Begin method by
		/// name.
		/// </summary>
		LicenseStatus EndActivateLicense(IAsyncResult result);

		[OperationContract]
		LicenseStatus GetLicenseInformation(string licenseCode, string licensePass, string machineName, ref LicenseInfo licenseInformation);
		[OperationContract(AsyncPattern = true)]
		IAsyncResult BeginGetLicenseInformation(string licenseCode, string licensePass, string machineName, ref LicenseInfo licenseInformation, AsyncCallback callback, object asyncState);
		/// <summary>
		/// The async pattern repeats ref parameters on the End method, placed before the
		/// IAsyncResult, so the updated value can come back there.
		/// </summary>
		LicenseStatus EndGetLicenseInformation(ref LicenseInfo licenseInformation, IAsyncResult result);

		[OperationContract]
		bool LicenseRevocation(string licenseCode, string licensePass, HwInfo volInfo);
		[OperationContract(AsyncPattern = true)]
		IAsyncResult BeginLicenseRevocation(string licenseCode, string licensePass, HwInfo volInfo, AsyncCallback callback, object asyncState);
		bool EndLicenseRevocation(IAsyncResult result);

		[OperationContract]
		UpdateStatus GetUpdateInformation(string licenseCode, string licensePass, ProductName productName, ref UpdateInfo updateInformation);
		[OperationContract(AsyncPattern = true)]
		IAsyncResult BeginGetUpdateInformation(string licenseCode, string licensePass, ProductName productName, ref UpdateInfo updateInformation, AsyncCallback callback, object asyncState);
		UpdateStatus EndGetUpdateInformation(ref UpdateInfo updateInformation, IAsyncResult result);

		[OperationContract]
		bool LoadMenuList(string licenseCode, string licensePass, string volumeMd5, ref string menuList, ProductName productName);
		[OperationContract(AsyncPattern = true)]
		IAsyncResult BeginLoadMenuList(string licenseCode, string licensePass, string volumeMd5, ref string menuList, ProductName productName, AsyncCallback callback, object asyncState);
		bool EndLoadMenuList(ref string menuList, IAsyncResult result);

		[OperationContract]
		string[] MessagesTest(HwInfo info);
		[OperationContract(AsyncPattern = true)]
		IAsyncResult BeginMessagesTest(HwInfo info, AsyncCallback callback, object asyncState);
		string[] EndMessagesTest(IAsyncResult result);
	}
}
