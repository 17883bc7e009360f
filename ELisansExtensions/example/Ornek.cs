// Kütüphaneyi kullanan kısa örnek: servis ayarı, zip, ürün adı, güncelleme kurulumu, lisans etkinleştirme ve güncelleyiciyi başlatma.
using System;
using System.Collections.Generic;
using System.IO;
using System.IO.Compression;
using System.Windows.Forms;
using ELisansController;
using ELisansExtensions;

static class Ornek
{
	// Kullanım: ELisansOrnek.exe [güncelleme.zip] [kurulacak klasör]
	static void Main(string[] args)
	{
		// The bool from ExtractServiceConfiguration is printed as True or False.
		Console.WriteLine("Servis ayarı yazıldı: " + ServiceManager.ExtractServiceConfiguration());

		// The Turkish letters show whether Zip and Unzip keep non-ASCII text intact. The printed
		// length is the compressed byte count.
		byte[] sikistirilmis = ServiceManager.Zip("Güncelleme notu: ŞĞÜİÖÇ şğüıöç");
		Console.WriteLine("Zip " + sikistirilmis.Length + " bayt, açılınca: " + ServiceManager.Unzip(sikistirilmis));

		Console.WriteLine("Ürün: " + ProductName.JetPos.GetUrunName());

		string klasor = Path.Combine(Path.GetTempPath(), "ELisansOrnek");
		// Without arguments, the zip and the install folder both go under ELisansOrnek in the temp
		// folder.
		string zip = args.Length > 0 ? Path.GetFullPath(args[0]) : Path.Combine(klasor, "guncelleme.zip");
		string hedef = args.Length > 1 ? Path.GetFullPath(args[1]) : Path.Combine(klasor, "program");
		string indirilen = Path.Combine(klasor, "indirilen");
		Directory.CreateDirectory(hedef);
		Directory.CreateDirectory(indirilen);
		// With no zip argument, a zip holding a timestamped surum.txt is built, so each run
		// installs new content. The old file is deleted first because ZipFile.Open in Create mode
		// fails on an existing file.
		if (args.Length == 0)
		{
			File.Delete(zip);
			using (var arsiv = ZipFile.Open(zip, ZipArchiveMode.Create))
			using (var yazici = new StreamWriter(arsiv.CreateEntry("surum.txt").Open()))
				yazici.Write("Sürüm " + DateTime.Now.ToString("yyyy.MM.dd.HHmmss"));
		}
		// The local zip path is passed as a file: URI in UpdatePath, and FileName is its bare
		// name. The downloaded copy goes to indirilen and is extracted into hedef.
		UpdateManager.Install(new List<UpdateFile> { new UpdateFile { FileName = Path.GetFileName(zip), UpdatePath = new Uri(zip).AbsoluteUri, ExtractPath = hedef } }, indirilen);
		Console.WriteLine("Kuruldu: " + string.Join(", ", Directory.GetFiles(hedef)));

		HwInfo donanim;
		// Any exception from GetAll falls back to an HwInfo holding only the machine name, so
		// activation is still attempted.
		try { donanim = HardwareInfo.GetAll(); }
		catch (Exception ex)
		{
			Console.WriteLine("Donanım bilgisi alınamadı: " + ex.GetType().Name);
			donanim = new HwInfo { ComputerName = Environment.MachineName };
		}
		Console.WriteLine("Lisans etkinleştirme: " + new LannolixLisans().ActivateLicense("LISANS-KODU", "sifre", donanim, ProductName.JetPos));

		Console.WriteLine("Güncelleyici başlatılıyor, program kapanacak.");
		// Launch comes last because the program closes once the updater starts.
		UpdateManager.Launch(new UpdateArguments
		{
			UpdateTitle = "JetPos güncellemesi",
			ProductName = ProductName.JetPos,
			LicenceCode = "LISANS-KODU",
			LicencePass = "sifre",
			AppExecutePath = Application.ExecutablePath,
			ReportFolderPath = Path.Combine(Application.StartupPath, "Raporlar")
		});
	}
}
