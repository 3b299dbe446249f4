/*
 * Serves page source and code-behind for a site URL by downloading that site's zip once into the
 * temp folder and reading entries out of it. Each URL is first passed through
 * WebServer.Instance.ValidateUrl, then split into the zip's URL and the entry path inside the zip.
 * Downloaded files are tracked per zip URL and deleted by the finalizer.
 */
using C1.C1Zip;
using System;
using System.IO;
using System.Net;
using System.Collections;

namespace C1.Demo
{
	public sealed class ZipCache
	{
		private static string TEMP_DIR = Environment.GetEnvironmentVariable("tmp");

		private Hashtable tempFiles;
		private ZipCache()
		{
			tempFiles = new Hashtable();
		}
		~ZipCache()
		{
			foreach (DictionaryEntry item in tempFiles)
			{
				string file = item.Value.ToString();

				if (File.Exists(file))
					File.Delete(file);
			}
		}

		/// <summary>
		/// For a URL whose path is "/App/Folder/Page.aspx", Segments[1] is "App/", so the zip comes
		/// from "/App/site.zip" on the same host. GetZipEntryName then skips 1 + 4 characters of
		/// the path, giving "Folder/Page.aspx".
		/// </summary>
		private string GetZipUrl(string url)
		{
			UriBuilder uri = new UriBuilder(WebServer.Instance.ValidateUrl(url));
			uri.Path = string.Format("/{0}site.zip", uri.Uri.Segments[1]);

			return uri.ToString();
		}
		private string GetZipEntryName(string url)
		{
			UriBuilder uri = new UriBuilder(WebServer.Instance.ValidateUrl(url));
			return uri.Path.Substring(1 + uri.Uri.Segments[1].Length);
		}
		private string GetTempFileName(string url)
		{
			string zipUrl = GetZipUrl(url);

			// A zip URL that is already in the table is reused without downloading it again.
			if (!tempFiles.Contains(zipUrl))
			{
				string file = string.Format("{0}\\{1}.zip", TEMP_DIR, Guid.NewGuid().ToString());
				WebClient web = new WebClient();

				web.DownloadFile(zipUrl, file);
				tempFiles.Add(zipUrl, file);
			}

			return tempFiles[zipUrl] as string;
		}
		public string GetPageSource(string url)
		{
			C1.C1Zip.C1ZipFile zip = new C1.C1Zip.C1ZipFile();
			zip.Open(GetTempFileName(url));

			try
			{
				string entryname = GetZipEntryName(url);
				StreamReader sr = new StreamReader(zip.Entries[entryname].OpenReader());

				string s = sr.ReadToEnd();
				sr.Close();

				return s;
			}
			finally
			{
				zip.Close();
			}
		}
		public string GetCodeBehind(string url)
		{
			C1.C1Zip.C1ZipFile zip = new C1.C1Zip.C1ZipFile();
			zip.Open(GetTempFileName(url));

			try
			{
				// The code-behind entry is the page's entry name with ".cs" appended.
				string entryname = string.Format("{0}{1}", GetZipEntryName(url), ".cs");
				StreamReader sr = new StreamReader(zip.Entries[entryname].OpenReader());
				string s = sr.ReadToEnd();
				sr.Close();

				return s;
			}
			finally
			{
				zip.Close();
			}
		}

		public static readonly ZipCache Instance = new ZipCache();
	}
}
