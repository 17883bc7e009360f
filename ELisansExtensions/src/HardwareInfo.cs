/*
 * Collects machine details for licensing from WMI and the Win32 volume API. Each protected
 * Get*Info method runs one WMI query and concatenates a labelled text block for every instance it
 * returns. GetSystemInfo joins four of these blocks with newlines. GetVolumeInfo reads the serial
 * number of the drive the application started from and hashes it. GetAll bundles that volume data,
 * the joined text and the computer name into one HwInfo.
 */
using System;
using System.Text;
using System.Management;
using ELisansController;
using System.Security.Cryptography;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace ELisansExtensions
{
	public class HardwareInfo
	{
		protected static string GetOperatingSystemInfo()
		{
			String txtResults = String.Empty;
			// Every returned instance adds its own block, so the result is the empty string when
			// the query finds none.
			ManagementObjectSearcher searcher = new ManagementObjectSearcher("SELECT * FROM Win32_OperatingSystem");
			foreach (ManagementObject os in searcher.Get())
			{
				os.Get();
				txtResults += String.Format("--------- İşletim Sistemi Bilgileri ---------{8} Caption : {0} {8} Code Set : {1} {8} CSName : {2} {8} InstallDate : {3} {8} OSArchitecture : {4} {8} RegisteredUser : {5} {8} SystemDrive : {6} {8} Version : {7} {8}",
					os["Caption"],
					os["CodeSet"],
					os["CSName"],
					os["InstallDate"],
					os["OSArchitecture"],
					os["RegisteredUser"],
					os["SystemDrive"],
					os["Version"],
					Environment.NewLine);
			}
			return txtResults;
		}
		protected static string GetLogicalDiskInfo()
		{
			String txtResults = String.Empty;
			ManagementObjectSearcher searcher = new ManagementObjectSearcher("SELECT * FROM Win32_LogicalDisk");
			foreach (ManagementObject disk in searcher.Get())
			{
				disk.Get();
				// String.Format writes null arguments as empty text, so a disk without a volume
				// serial still gets a block, with a blank value.
				txtResults += String.Format("---------- Disk Bilgileri ---------{2} Name : {0} {2} VolumeSerialNumber : {1} {2}",
					disk["Name"],
					disk["VolumeSerialNumber"],
					Environment.NewLine);
			}

			return txtResults;
		}
		protected static string GetProcessorInfo()
		{
			String txtResults = String.Empty;
			ManagementObjectSearcher searcher = new ManagementObjectSearcher("SELECT * FROM Win32_Processor");
			foreach (ManagementObject processor in searcher.Get())
			{
				processor.Get();
				txtResults += String.Format("---------- İşlemci Bilgileri ----------{5} Architecture : {0} {5} Description : {1}{5} Manufacturer : {2} {5} Name : {3} {5} ProcessorID : {4} {5}",
					processor["Architecture"],
					processor["Description"],
					processor["Manufacturer"],
					processor["Name"],
					processor["ProcessorID"],
					Environment.NewLine);
			}
			return txtResults;
		}
		protected static string GetBiosInfo()
		{
			String txtResults = String.Empty;
			ManagementObjectSearcher searcher = new ManagementObjectSearcher("SELECT * FROM Win32_BIOS");
			foreach (ManagementObject bios in searcher.Get())
			{
				bios.Get();
				// Unlike the other blocks, this one has no trailing newline after Description, so
				// the separators in GetSystemInfo supply the break.
				txtResults += String.Format("---------- BIOS Bilgileri ----------{4} Manufacturer : {0} {4} Name : {1} {4} SerialNumber : {2} {4} Description : {3}",
					bios["Manufacturer"],
					bios["Name"],
					bios["SerialNumber"],
					bios["Description"],
					Environment.NewLine);
			}
			return txtResults;
		}
		public static string ComputerName
		{
			get
			{
				// Returns the CSName of the first operating-system instance and stops there; the
				// empty string comes back only when the query yields no instance.
				ManagementObjectSearcher searcher = new ManagementObjectSearcher("SELECT * FROM Win32_OperatingSystem");
				foreach (ManagementObject os in searcher.Get())
				{
					os.Get();
					return os["CSName"].ToString();
				}
				return string.Empty;
			}
		}
		/// <summary>
		/// Hashes the Encoding.Default bytes of value with MD5 and writes each of the 16 hash bytes
		/// as two uppercase hex digits, giving 32 characters. For a serial such as 1234 the input
		/// is the four digit bytes, which are the same in any ASCII-compatible code page.
		/// </summary>
		protected static string MD5_Hesapla(string value)
		{
			MD5CryptoServiceProvider md5 = new MD5CryptoServiceProvider();

			byte[] btr = System.Text.Encoding.Default.GetBytes(value);
			byte[] hash = md5.ComputeHash(btr);
			StringBuilder sb = new StringBuilder();

			foreach (byte b in hash)
			{
				sb.Append(string.Format("{0:X2}", b));
			}

			return sb.ToString();
		}
		
		public static VolumeInfo GetVolumeInfo()
		{
			// Keeps only the drive letter of the startup folder, so for example C:\Program
			// Files\App becomes C:\.
			string drive = Application.StartupPath.Substring(0, 1) + ":\\";
			VolumeInfo volumeInfo = new VolumeInfo();
			uint serNum, maxCompLen, flags;
			StringBuilder volumeLabel = new StringBuilder(260), fileSysName = new StringBuilder(260);
			// The 260-character buffers match the capacities passed in. Only the serial number and
			// the label are used; the component length, the flags and the file system name are
			// discarded.
			ApiBinds.GetVolumeInformation(drive, volumeLabel, 260u, out serNum, out maxCompLen, out flags, fileSysName, 260u);
			volumeInfo.VolumeNumber = serNum.ToString();
			// VolumeMd5 hashes the decimal text of the serial, not its raw bytes.
			volumeInfo.VolumeMd5 = MD5_Hesapla(serNum.ToString());
			volumeInfo.VolumeName = volumeLabel.ToString();
			return volumeInfo;
		}

		public static string GetSystemInfo()
		{
			// The blocks appear in the order processor, operating system, BIOS and disks, with one
			// newline between each.
			return string.Format("{0}{4}{1}{4}{2}{4}{3}",
			HardwareInfo.GetProcessorInfo(),
			HardwareInfo.GetOperatingSystemInfo(),
			HardwareInfo.GetBiosInfo(),
			HardwareInfo.GetLogicalDiskInfo(),
			Environment.NewLine);
		}
		public static HwInfo GetAll()
		{
			return new HwInfo()
			{
				VolumeInfo = GetVolumeInfo(),
				HardwareInfo = GetSystemInfo(),
				ComputerName = HardwareInfo.ComputerName
			};
		}
	}
}
