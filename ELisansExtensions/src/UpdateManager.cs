/*
 * Downloads update archives, installs their contents over the application and hands off to an
 * external updater. Save starts one asynchronous download per UpdateFile and tracks each one in
 * the shared UpdateProgress list. Install calls Save and polls RemainUpdateCount until no entry is
 * Processing. It then unpacks each archive into a temporary folder and copies the files to that
 * update's ExtractPath, after renaming existing copies with a .eskisurum suffix. Launch starts
 * UpdateTool.exe with quoted arguments and ends the current process.
 */
using ELisansController;
using Microsoft.VisualBasic.FileIO;
using SharpCompress.Archives;
using SharpCompress.Common;
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;
using System.Net;
using System.Threading;
using System.Diagnostics;
using System.Windows.Forms;
namespace ELisansExtensions
{
	/// <summary>
	/// Values that Launch passes to UpdateTool.exe on its command line; ProductName goes fourth,
	/// after the password, and is the only unquoted argument.
	/// </summary>
	public struct UpdateArguments
	{
		public string UpdateTitle { get; set; }
		public ProductName ProductName { get; set; }
		public string LicenceCode { get; set; }
		public string LicencePass { get; set; }
		public string AppExecutePath { get; set; }
		public string ReportFolderPath { get; set; }
	}
	public static class UpdateManager
	{
		/// <summary>
		/// Shared by Save, the download callbacks and RemainUpdateCount. Each call to Save replaces
		/// it with a new list, and it stays null until the first call.
		/// </summary>
		public static List<UpdateDownloadInfo> UpdateProgress = null;
		public struct UpdateDownloadInfo
		{
			public string FileName { get; set; }
			public UpdateDownloadStatus Status { get; set; }
		}
		public enum UpdateDownloadStatus
		{
			Aborted = 0,
			Processing,
			Completed
		}
		public static void Save(string path, List<UpdateFile> updates)
		{
			// Each call discards earlier progress, so entries from a previous batch no longer
			// count.
			UpdateProgress = new List<UpdateDownloadInfo>();
			foreach (UpdateFile update in updates)
			{
				byte[] file;

				var info = new UpdateDownloadInfo()
				{
					FileName = update.FileName,
					Status = UpdateDownloadStatus.Processing
				};

				UpdateProgress.Add(info);
				WebClient wClient = new WebClient();
				Uri uri = new Uri(update.UpdatePath);
				// The handler runs when a download ends, usually after Save has returned; update
				// and wClient are captured separately for each iteration.
				wClient.DownloadDataCompleted += (o, e) =>
				{
					// A failed download has no result: its file is Aborted and no earlier copy is left to install.
					file = e.Error == null ? e.Result : null;
					string savePath = path + "\\" + update.FileName;
					if (System.IO.File.Exists(savePath))
						System.IO.File.Delete(savePath);

					if (file != null)
						using (FileStream fStream = new FileStream(savePath, FileMode.CreateNew))
						{
							fStream.Write(file, 0, file.Length);
							fStream.Flush();
							fStream.Close();
						}

					// The list holds structs, so a status changes by removing the entry and adding
					// a new one at the end, rather than by editing in place. Entries with the same
					// name that are already Completed are left as they are.
					lock (UpdateProgress)
					for (int i = 0; i < UpdateProgress.Count; i++)
					{
						if (UpdateProgress[i].FileName == update.FileName && UpdateProgress[i].Status != UpdateDownloadStatus.Completed)
						{
							UpdateProgress.Remove(UpdateProgress[i]);
							UpdateProgress.Add(new UpdateDownloadInfo { FileName = update.FileName, Status = file != null ? UpdateDownloadStatus.Completed : UpdateDownloadStatus.Aborted });
						}
					}

					// Each WebClient disposes itself once its single download has finished.
					wClient.Dispose();
				};
				wClient.DownloadDataAsync(uri);
			}

		}

		/// <summary>
		/// savePath is both the folder Save writes the downloads to and the folder the archives are
		/// read from below.
		/// </summary>
		public static void Install(List<UpdateFile> updates, string savePath)
		{
			if (savePath != null)
			{
				// Without a context the downloads complete on the thread pool, not on a UI thread that this method keeps waiting below.
				var context = SynchronizationContext.Current;
				SynchronizationContext.SetSynchronizationContext(null);
				try { Save(savePath, updates); }
				finally { SynchronizationContext.SetSynchronizationContext(context); }
			}

			// Polls every five seconds; Aborted entries end the wait just as Completed ones do.
			while (RemainUpdateCount() > 0)
				Thread.Sleep(TimeSpan.FromSeconds(5));


			foreach (UpdateFile update in updates)
			{
				string tmpPath = Path.GetTempPath();
				// A GUID folder name keeps each archive's extraction apart from the other updates
				// and from earlier runs.
				string tmpFolder = Guid.NewGuid().ToString();
				string tmpFullPath = tmpPath + tmpFolder;

				Directory.CreateDirectory(tmpFullPath);

				string zipFilePath = savePath + "\\" + update.FileName;
				string zipTmpFilePath = tmpFullPath + "\\" + update.FileName;

				File.Copy(zipFilePath, zipTmpFilePath, true);

				// LookForHeader lets SharpCompress search for the archive header instead of
				// expecting it at the first byte.
				var archive = ArchiveFactory.Open(zipTmpFilePath, new SharpCompress.Readers.ReaderOptions { LookForHeader = true });
				foreach (var entry in archive.Entries)
				{
					if (!entry.IsDirectory)
						entry.WriteToDirectory(tmpFullPath, new ExtractionOptions { Overwrite = true });
				}
				archive.Dispose();
				File.Delete(zipTmpFilePath); //indirilen zip dosyası siliniyor
				// Only one backup of key.xad is kept: an existing key.xad.eskisurum is deleted
				// before key.xad takes its name, and this happens whether or not the archive
				// contains a key.xad.
				if (File.Exists(update.ExtractPath.TrimEnd('\\') + "\\" + "key.xad.eskisurum"))
				{
        
					Microsoft.VisualBasic.FileIO.FileSystem.DeleteFile(update.ExtractPath.TrimEnd('\\') + "\\" + "key.xad.eskisurum");
				}
				
				if (File.Exists(update.ExtractPath.TrimEnd('\\') + "\\" + "key.xad"))
					Microsoft.VisualBasic.FileIO.FileSystem.RenameFile(update.ExtractPath.TrimEnd('\\') + "\\" + "key.xad", "key.xad" + ".eskisurum");
				//Bu döngüde zipten çıkartılan dosyalar mevcut sürüm ile karşılaştırılıyor.Aynı isimli dosyalara .eskisurum uzantısı ekleniyor.
				//yeni sürüm kopyalanıyor.İşlemi biten zipten çıkartılan dosyalar siliniyor.
				var zipFiles = Directory.GetFiles(tmpFullPath).ToList();
				
				// Only the top-level files of the temporary folder are processed, because GetFiles
				// is not recursive.
				foreach (var zipFile in zipFiles)
				{
					string fileName = Path.GetFileName(zipFile);
					fileName = fileName.Trim('\"');
					// The trimmed path is written back to update, and the check repeats for every
					// file. For example, C:\App. becomes C:\App on the first file and is then left
					// unchanged.
					char lastChar = update.ExtractPath.Last(); //Okunan karakter a-Z 0-9 ise işlem yapma
					if (lastChar != '\\' && !char.IsLetterOrDigit(lastChar))
						update.ExtractPath = update.ExtractPath.Substring(0, update.ExtractPath.Length - 1); //Son karakter '\' değilse ve bir harf ya da sayı değilse son karakteri sil
					if (File.Exists(update.ExtractPath.TrimEnd('\\') + "\\" + fileName + ".eskisurum"))
					{
						File.Delete(update.ExtractPath.TrimEnd('\\') + "\\" + fileName + ".eskisurum");

					}
					// RenameFile takes a bare new name, so the backup stays in the same folder;
					// File.Copy then writes the new version, overwriting anything at that path.
					if (File.Exists(update.ExtractPath.TrimEnd('\\') + "\\" + fileName))
						Microsoft.VisualBasic.FileIO.FileSystem.RenameFile(update.ExtractPath.TrimEnd('\\') + "\\" + fileName, fileName + ".eskisurum");

					File.Copy(zipFile, update.ExtractPath.TrimEnd('\\') + "\\" + fileName, true);
					File.Delete(zipFile);
				}
				// The non-recursive delete needs the folder to be empty of files, and each
				// top-level file was deleted after it was copied.
				Directory.Delete(tmpFullPath);
			}
		}

		/// <summary>
		/// Kalan indirilecek dosya sayısı geri döner.
		/// Kalan 0 ise indirmelerin hepsi bitmiştir (tamamlanan ya da yarıda kalan).
		/// </summary>
		/// <returns>Kalan indirilecek dosya sayısı</returns>
		public static int RemainUpdateCount()
		{
			// Counts under the same lock that the download callbacks take while they replace
			// entries.
			lock (UpdateProgress)
				return UpdateProgress.Count(sr => sr.Status == UpdateDownloadStatus.Processing);
		}

		/// <summary>
		/// Writes the command line to updateTetik.txt in the current working directory, starts
		/// UpdateTool.exe from the startup folder, and then exits this process, so code after a
		/// call to Launch never runs.
		/// </summary>
		public static void Launch(UpdateArguments arguments)
		{
			StreamWriter wt = new StreamWriter("updateTetik.txt", false);
			// The licence password goes to the updater's arguments only; the file on disk keeps it masked.
			wt.Write(Application.StartupPath + @"\UpdateTool.exe" + string.Format(@" ""{0}"" ""{1}"" ""{2}"" {3} ""{4}"" ""{5}""", arguments.UpdateTitle, arguments.LicenceCode, "***", arguments.ProductName, arguments.AppExecutePath,arguments.ReportFolderPath));
			wt.Flush();
			wt.Close();
			wt.Dispose();
			// The arguments are escaped here, unlike in the text file, so quotes and trailing
			// backslashes inside the values survive parsing of the updater's command line.
			Process.Start(Application.StartupPath + @"\UpdateTool.exe", string.Format(@"""{0}"" ""{1}"" ""{2}"" {3} ""{4}"" ""{5}""", EscapeArgument(arguments.UpdateTitle), EscapeArgument(arguments.LicenceCode), EscapeArgument(arguments.LicencePass), arguments.ProductName, EscapeArgument(arguments.AppExecutePath), EscapeArgument(arguments.ReportFolderPath)));
			Environment.Exit(Environment.ExitCode);
		}

		/// <summary>
		/// Escapes a value for placement inside double quotes under the usual Windows argument
		/// parsing. A run of backslashes before a quote is doubled and gets one more backslash, a
		/// run before any other character is kept as is, and a run at the end is doubled because
		/// the closing quote follows. For example, C:\Reports\ becomes C:\Reports\\ and a"b becomes
		/// a\"b. Null or empty values come back unchanged, which gives an empty quoted pair.
		/// </summary>
		private static string EscapeArgument(string value)
		{
			if (string.IsNullOrEmpty(value))
				return value;

			StringBuilder sb = new StringBuilder();
			int backslashes = 0;
			foreach (char c in value)
			{
				if (c == '\\')
				{
					backslashes++;
					continue;
				}
				if (c == '"')
					sb.Append('\\', backslashes * 2 + 1);
				else
					sb.Append('\\', backslashes);
				backslashes = 0;
				sb.Append(c);
			}
			sb.Append('\\', backslashes * 2);
			return sb.ToString();
		}
	}
}
