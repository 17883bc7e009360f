/*
 * Declares the data contracts exchanged with the license service: product, volume and hardware
 * details, license and update states, and files to update. It also declares a P/Invoke binding to
 * the Windows GetVolumeInformation function.
 */
using System.Runtime.InteropServices;
using System.Runtime.Serialization;
using System.Text;

namespace ELisansController
{
	[DataContract]
	public enum ProductName
	{
		/// <summary>
		/// Serializes as "JETPOS" rather than the member name; the tests read the same string
		/// through GetUrunName.
		/// </summary>
		[EnumMember(Value = "JETPOS")]
		JetPos
	}

	[DataContract]
	public class VolumeInfo
	{
		[DataMember] public string VolumeNumber { get; set; }
		[DataMember] public string VolumeMd5 { get; set; }
		[DataMember] public string VolumeName { get; set; }
	}

	[DataContract]
	public class HwInfo
	{
		[DataMember] public VolumeInfo VolumeInfo { get; set; }
		[DataMember] public string HardwareInfo { get; set; }
		[DataMember] public string ComputerName { get; set; }
	}

	[DataContract]
	public enum LicenseStatus
	{
		[EnumMember] Refused,
		[EnumMember] Activated
	}

	/// <summary>
	/// Has no data members, so it serializes as an empty element.
	/// </summary>
	[DataContract]
	public class LicenseInfo
	{
	}

	[DataContract]
	public enum UpdateStatus
	{
		[EnumMember] Refused,
		[EnumMember] Available
	}

	[DataContract]
	public class UpdateInfo
	{
	}

	[DataContract]
	public class UpdateFile
	{
		[DataMember] public string FileName { get; set; }
		[DataMember] public string UpdatePath { get; set; }
		[DataMember] public string ExtractPath { get; set; }
	}

	public static class ApiBinds
	{
		/// <summary>
		/// SetLastError lets callers read the Win32 error after a false return. CharSet.Auto picks
		/// the Unicode entry point on current Windows.
		/// </summary>
		[DllImport("kernel32.dll", CharSet = CharSet.Auto, SetLastError = true)]
		public static extern bool GetVolumeInformation(string rootPathName, StringBuilder volumeNameBuffer, uint volumeNameSize,
			out uint volumeSerialNumber, out uint maximumComponentLength, out uint fileSystemFlags, StringBuilder fileSystemNameBuffer, uint nFileSystemNameSize);
	}
}
