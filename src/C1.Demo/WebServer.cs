using System;
using System.Data.OleDb;
using System.IO;
using System.IO.Compression;
using System.Diagnostics;
using System.Deployment.Application;

namespace C1.Demo
{
	using C1.C1Zip;
	using System.Net;
	using System.Runtime.InteropServices;
	using Microsoft.Win32;

	/// <summary>
	/// Singleton. The constructor unpacks web.zip beside the executable, and ValidateUrl prefixes
	/// either the local development server or the remote host.
	/// </summary>
	public sealed class WebServer
	{
		public static readonly WebServer Instance = new WebServer();

		private WebServer()
		{
			string baseDir = AppDomain.CurrentDomain.BaseDirectory;		// For standalone
			string webDir = baseDir + "web";
			string zipFile = webDir + ".zip";

			// The extracted folder is reused only when it is at least as new as the zip.
			if (Directory.Exists(webDir) && File.GetLastWriteTime(zipFile) <= Directory.GetLastWriteTime(webDir))
				return;

			if (Directory.Exists(webDir))
				Directory.Delete(webDir, true);	// Ensure we always do fresh installs

			C1.C1Zip.C1ZipFile zip = new C1.C1Zip.C1ZipFile();
			zip.Open(zipFile);
			C1ZipEntryCollection entries = zip.Entries;

			// Create all the necessary directories first

			for (int n = 0; n < entries.Count; n++)
			{
				C1ZipEntry entry = entries[n];

				// Entries with no compressed data are treated as directories and created first, so
				// file extraction always finds its parent folders.
				if (entry.SizeCompressed == 0)
				{
					string dir = Path.Combine(baseDir, entry.FileName);

					if (!Directory.Exists(dir))
						Directory.CreateDirectory(dir);
				}
			}

			// Create all the rest

			for (int n = 0; n < entries.Count; n++)
			{
				C1ZipEntry entry = entries[n];
				if (entry.SizeCompressed > 0)
					entries.Extract(n, Path.Combine(baseDir, entry.FileName));
			}

			zip.Close();

			// Copy the database into the extracted site.

			string dbFile = webDir + @"/App_Data/PritaDex.mdb";
			// When network deployed, the database is copied from the deployment data folder
			// instead of the base directory.
			if (ApplicationDeployment.IsNetworkDeployed)
				baseDir = ApplicationDeployment.CurrentDeployment.DataDirectory + "\\";
			File.Copy(baseDir + "PritaDex.mdb", dbFile);
		}
		/// <summary>
		/// Must run before ValidateUrl. A localPort of zero or less disables the local server.
		/// </summary>
		public void Initialize(string localHost, int localPort, string remoteHost, string virtualPath)
		{
			_localport = localPort;
			_localhost = localHost;
			_remotehost = remoteHost;
			_virtualpath = virtualPath;

			// Construct final localhost address ("http://localhost:port/virtual")

			if (_localport > 0)
				_localhost = string.Format("{0}:{1}", _localhost, _localport);

			_localpath = AppDomain.CurrentDomain.BaseDirectory + "web";
			uselocal = Directory.Exists(_localpath) && _localport > 0;

			// Test the local server on the first request.

			testactive = uselocal;
		}
		/// <summary>
		/// Kills the process this instance started. Errors are ignored during finalization.
		/// </summary>
		~WebServer()
		{
			// Kill the process.

			try
			{
				if (server != null)
				{
					server.Kill();
					server.Refresh();
				}
			}
			catch { }
		}

		// Web server info

		private int _localport;
		private string _localhost;
		private string _remotehost;
		private string _localpath;
		private string _virtualpath;

		// Management of the real thing!

		private Process server = null;
		private bool uselocal = true;
		private bool testactive = false;

		private bool IsActive()
		{
			// (0) Make sure the process exists. (1) Do a raw GET to determine the result.

			bool rslt = false;

			// Any process with this name passes the first check. A GET on the virtual path must
			// then return 200.
			if (Process.GetProcessesByName("WebDev.WebServer").Length > 0)
			{
				try
				{
					HttpWebRequest request = (HttpWebRequest)HttpWebRequest.Create(_localhost + _virtualpath);
					HttpWebResponse response = (HttpWebResponse)request.GetResponse();
					rslt = (response.StatusCode == HttpStatusCode.OK);
					response.Close();
				}
				catch { }
			}

			return rslt;
		}
		private void Start()
		{
			try
			{
				string exe = Path.Combine(System.Runtime.InteropServices.RuntimeEnvironment.GetRuntimeDirectory(), "WebDev.WebServer.EXE");
				// Quotes are stripped so the virtual path cannot break its quoted argument.
				// Example: /port:8080 /path:"C:\app\web" /vpath:"/Samples".
				string arguments = string.Format("/port:{0} /path:\"{1}\" /vpath:\"{2}\"", _localport, _localpath, (_virtualpath ?? string.Empty).Replace("\"", string.Empty));

				// Show the WebServer process as hidden (like default).
				server = new Process();
				server.StartInfo.FileName = exe;
				server.StartInfo.Arguments = arguments;
				server.StartInfo.CreateNoWindow = true;
				server.StartInfo.WindowStyle = ProcessWindowStyle.Hidden;
				server.Start();
			}
			catch
			{
				// On failure server ends up null and ValidateUrl uses the remote host.
				server.Close();
				server = null;
				uselocal = false;
			}
		}

		public string ValidateUrl(string url)
		{
			// Attempt to validate, but ALWAYS return an address. WebServer might start server, but do
			// not expect the server to actually work with the first request.

			if (testactive)
			{
				// The test runs once; a server already active is used as it is. Later calls only
				// restart a started process that has exited.
				testactive = false;

				if (!IsActive())
					Start();
			}
			else if (uselocal && server != null && server.HasExited)
				Start();

			// The remote host is prefixed whenever the local server is not used or could not be started.
			return (uselocal ? _localhost : _remotehost) + url;
		}
	}
}
