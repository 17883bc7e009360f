/*
 * Tests UpdateManager.Install end to end using real folders under the temp directory. ZipYap
 * builds zip archives in memory. Sun serves one archive to a single HTTP request on a free
 * loopback port. FormIsParcaciginda runs Install on an STA thread with a WinForms synchronization
 * context. One test makes the download fail and checks that a stale zip in the download folder is
 * not installed. The other installs two zips and checks which files are replaced, backed up or
 * left alone.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.IO.Compression;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Threading;
using ELisansController;
using Xunit;

namespace ELisansExtensions.Tests
{
	public class UpdateManagerTests
	{
		/// <summary>
		/// Arguments alternate entry name and entry text, so ("a.txt", "x", "b.txt", "y") gives two
		/// entries.
		/// </summary>
		static byte[] ZipYap(params string[] adIcerik)
		{
			using (var ms = new MemoryStream())
			{
				using (var zip = new ZipArchive(ms, ZipArchiveMode.Create))
					for (int i = 0; i < adIcerik.Length; i += 2)
						using (var w = new StreamWriter(zip.CreateEntry(adIcerik[i]).Open()))
							w.Write(adIcerik[i + 1]);
				// ToArray runs after the archive is disposed because the zip's central directory
				// is written on dispose. MemoryStream.ToArray still works on the closed stream.
				return ms.ToArray();
			}
		}

		// Bir dosyayı bir kez sunan yerel HTTP sunucusu.
		static HttpListener Sun(byte[] veri)
		{
			// Binding to port 0 lets the OS pick a free port, which is then released for
			// HttpListener to use.
			var tcp = new TcpListener(IPAddress.Loopback, 0);
			tcp.Start();
			int port = ((IPEndPoint)tcp.LocalEndpoint).Port;
			tcp.Stop();
			var http = new HttpListener();
			http.Prefixes.Add("http://127.0.0.1:" + port + "/");
			http.Start();
			// Answers exactly one request and then the thread ends, so each served file needs its
			// own listener.
			new Thread(() =>
			{
				var ctx = http.GetContext();
				// Setting ContentLength64 before writing sends the body with a fixed length rather
				// than chunked.
				ctx.Response.ContentLength64 = veri.Length;
				ctx.Response.OutputStream.Write(veri, 0, veri.Length);
				ctx.Response.Close();
			}) { IsBackground = true }.Start();
			return http;
		}

		// Runs islem on a new thread with a WinForms SynchronizationContext, as on a form's thread, for 60 seconds at most;
		// gives back what it threw.
		static Exception FormIsParcaciginda(Action islem)
		{
			Exception hata = null;
			var t = new Thread(() =>
			{
				// Install then sees the same SynchronizationContext.Current that a form's UI
				// thread has.
				SynchronizationContext.SetSynchronizationContext(new System.Windows.Forms.WindowsFormsSynchronizationContext());
				try { islem(); }
				catch (Exception e) { hata = e; }
			}) { IsBackground = true };
			// A form's thread is STA, and WinForms expects STA for its context.
			t.SetApartmentState(ApartmentState.STA);
			t.Start();
			// The 60-second Join turns a hang into a failed assertion. IsBackground lets the
			// process exit even if the thread stays stuck.
			Assert.True(t.Join(TimeSpan.FromSeconds(60)), "Install did not return");
			return hata;
		}

		[Fact]
		public void Install_InmeyenDosyadaBiter_EskiIndirileniKurmaz()
		{
			// A GUID folder keeps each run's files apart.
			string kok = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString());
			string kayit = Path.Combine(kok, "indirilen"), hedef = Path.Combine(kok, "program");
			Directory.CreateDirectory(kayit);
			Directory.CreateDirectory(hedef);
			// A zip saved by an earlier update is still in the download folder.
			File.WriteAllBytes(Path.Combine(kayit, "guncelleme.zip"), ZipYap("JetPosMn.exe", "eski guncelleme"));
			File.WriteAllText(Path.Combine(hedef, "JetPosMn.exe"), "kurulu exe");
			// The source is a file: URI to a file that does not exist, so the download must fail.
			var updates = new List<UpdateFile>
			{
				new UpdateFile { FileName = "guncelleme.zip", UpdatePath = new Uri(Path.Combine(kok, "sunucuda-yok.zip")).AbsoluteUri, ExtractPath = hedef + "\\" }
			};

			// The download error escapes Install and the single progress entry ends as Aborted.
			// The installed exe stays unchanged even though an older guncelleme.zip with the same
			// name sits in the download folder.
			Assert.IsType<FileNotFoundException>(FormIsParcaciginda(() => UpdateManager.Install(updates, kayit)));
			Assert.Equal(UpdateManager.UpdateDownloadStatus.Aborted, UpdateManager.UpdateProgress.Single().Status);
			Assert.Equal("kurulu exe", File.ReadAllText(Path.Combine(hedef, "JetPosMn.exe")));
			Directory.Delete(kok, true);
		}

		[Fact]
		public void SaveInstall_IkiDosyaliZip_EskileriEskisurumYapar()
		{
			string kok = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString());
			string kayit = Path.Combine(kok, "indirilen"), hedef = Path.Combine(kok, "program"), ekHedef = Path.Combine(kok, "eklenti");
			Directory.CreateDirectory(kayit);
			Directory.CreateDirectory(hedef);
			Directory.CreateDirectory(ekHedef);
			// An exe and a report the zip will replace; an existing exe backup that must be
			// overwritten; key.xad with its backup; and ayar.txt, which no zip contains.
			File.WriteAllText(Path.Combine(hedef, "JetPosMn.exe"), "eski exe");
			File.WriteAllText(Path.Combine(hedef, "JetPosMn.exe.eskisurum"), "daha eski exe");
			File.WriteAllText(Path.Combine(hedef, "rapor.frx"), "eski rapor");
			File.WriteAllText(Path.Combine(hedef, "key.xad"), "anahtar");
			File.WriteAllText(Path.Combine(hedef, "key.xad.eskisurum"), "eski anahtar");
			File.WriteAllText(Path.Combine(hedef, "ayar.txt"), "dokunulmaz");

			// Each zip gets its own server because Sun answers only one request.
			var http = Sun(ZipYap("JetPosMn.exe", "yeni exe", "rapor.frx", "yeni rapor"));
			var http2 = Sun(ZipYap("ek.dll", "yeni dll"));
			var updates = new List<UpdateFile>
			{
				new UpdateFile { FileName = "guncelleme.zip", UpdatePath = http.Prefixes.First() + "guncelleme.zip", ExtractPath = hedef + "\\" },
				new UpdateFile { FileName = "ek.zip", UpdatePath = http2.Prefixes.First() + "ek.zip", ExtractPath = ekHedef + "\\" }
			};
			// Called, as a form calls it, on a thread with a WinForms context, which Install keeps asleep while it waits.
			Assert.Null(FormIsParcaciginda(() => UpdateManager.Install(updates, kayit)));
			http.Stop();
			http2.Stop();

			// Nothing remains queued and both files have progress entries. The names are sorted
			// first so the check does not depend on entry order.
			Assert.Equal(0, UpdateManager.RemainUpdateCount());
			Assert.Equal(new[] { "ek.zip", "guncelleme.zip" }, UpdateManager.UpdateProgress.Select(u => u.FileName).OrderBy(a => a));
			// Downloaded zips stay in the download folder after installing.
			Assert.True(File.Exists(Path.Combine(kayit, "guncelleme.zip")));
			Assert.True(File.Exists(Path.Combine(kayit, "ek.zip")));
			Assert.Equal("yeni dll", File.ReadAllText(Path.Combine(ekHedef, "ek.dll")));
			// A replaced file's old content moves to name.eskisurum and overwrites any older
			// backup. For example, JetPosMn.exe.eskisurum goes from "daha eski exe" to "eski exe".
			Assert.Equal("yeni exe", File.ReadAllText(Path.Combine(hedef, "JetPosMn.exe")));
			Assert.Equal("eski exe", File.ReadAllText(Path.Combine(hedef, "JetPosMn.exe.eskisurum")));
			Assert.Equal("yeni rapor", File.ReadAllText(Path.Combine(hedef, "rapor.frx")));
			Assert.Equal("eski rapor", File.ReadAllText(Path.Combine(hedef, "rapor.frx.eskisurum")));
			// key.xad is in neither zip, yet it is moved to key.xad.eskisurum, replacing "eski
			// anahtar" with "anahtar"; ayar.txt stays.
			Assert.False(File.Exists(Path.Combine(hedef, "key.xad")));
			Assert.Equal("anahtar", File.ReadAllText(Path.Combine(hedef, "key.xad.eskisurum")));
			Assert.Equal("dokunulmaz", File.ReadAllText(Path.Combine(hedef, "ayar.txt")));
			// Six files: JetPosMn.exe and rapor.frx, their two backups, key.xad.eskisurum and
			// ayar.txt.
			Assert.Equal(6, Directory.GetFiles(hedef).Length);
			Directory.Delete(kok, true);
		}
	}
}
