/*
 * Static helpers used by the licence code. They write a client configuration snippet for the
 * licence service to disk, map ProductName values to their serialized names, and GZip-compress
 * strings to bytes and back. Zip and Unzip both move their data through CopyTo and both use UTF-8,
 * so each reverses the other.
 */
using System;
using System.Linq;
using System.Text;
using System.IO;
using System.Windows.Forms;
using ELisansController;
using System.Reflection;
using System.Runtime.Serialization;
using System.IO.Compression;

namespace ELisansExtensions
{
	public static class ServiceManager
	{
		public static bool ExtractServiceConfiguration()
		{
			try
			{
				// Overwrites WebServiceConfiguration.txt in the startup folder. Only an
				// IOException yields false; other exceptions, such as UnauthorizedAccessException,
				// propagate.
				using (StreamWriter strWriter = new StreamWriter(Application.StartupPath + "\\WebServiceConfiguration.txt", false))
				{
					strWriter.Write(@"
    <system.serviceModel>
        <bindings>
            <basicHttpBinding>
                <binding name=""BasicHttpBinding_Lisans"" />
            </basicHttpBinding>
        </bindings>
        <client>
            <endpoint address=""http://www.license.example/Lisans.svc""
                binding=""basicHttpBinding"" bindingConfiguration=""BasicHttpBinding_Lisans""
                contract=""Lisans.Lisans"" name=""BasicHttpBinding_Lisans"" />
        </client>
    </system.serviceModel>
");
					strWriter.Flush();
					strWriter.Close();
				}
			}
			catch (IOException)
			{
				return false;
			}
			return true;
		}


		/// <summary>
		/// Extension method that returns the EnumMember Value of the member, or the member's name
		/// when Value is null. Single throws unless the member carries exactly one such attribute,
		/// and the value must be a defined member for GetField to find it.
		/// </summary>
		public static string GetUrunName(this ProductName tur)
		{
			Type type = typeof(ProductName);
			string name = Enum.GetName(type, tur);
			var attribute = (EnumMemberAttribute)type
				.GetField(name)
				.GetCustomAttributes(typeof(EnumMemberAttribute), true)
				.Single();
			return attribute.Value ?? tur.ToString();
		}
		public static void CopyTo(Stream src, Stream dest)
		{
			byte[] bytes = new byte[4096];

			int cnt;

			// Read returns 0 only at the end of the source, so shorter partial reads keep the loop
			// going and write just cnt bytes.
			while ((cnt = src.Read(bytes, 0, bytes.Length)) != 0)
			{
				dest.Write(bytes, 0, cnt);
			}
		}

		public static byte[] Zip(string str)
		{
			var bytes = Encoding.UTF8.GetBytes(str);

			using (var msi = new MemoryStream(bytes))
			using (var mso = new MemoryStream())
			{
				// The GZipStream must be closed before ToArray so that its remaining compressed
				// data and footer reach mso; reading mso inside this block would give truncated
				// output.
				using (var gs = new GZipStream(mso, CompressionMode.Compress))
				{
					CopyTo(msi, gs);
				}

				return mso.ToArray();
			}
		}

		public static string Unzip(byte[] bytes)
		{
			using (var msi = new MemoryStream(bytes))
			using (var mso = new MemoryStream())
			{
				// Decompression reads msi through the GZip stream into mso, and the bytes are
				// decoded only after the stream is closed.
				using (var gs = new GZipStream(msi, CompressionMode.Decompress))
				{
					CopyTo(gs, mso);
				}

				return Encoding.UTF8.GetString(mso.ToArray());
			}
		}
	}
}
