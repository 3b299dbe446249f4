using System;
using System.Diagnostics;
using System.IO;
using System.IO.Compression;
using System.Net;
using System.Net.Sockets;
using System.Threading;
using System.Threading.Tasks;
using C1.Demo;
using Xunit;

/// <summary>
/// WebServer and ZipCache are one instance each per AppDomain. They run in a domain of their own
/// whose base directory ends with a separator, as a program's does (the test runner's does not).
/// The site is a small web.zip written here; a local server runs only where a test starts one.
/// </summary>
public class WebTests
{
	static readonly string Base = Path.GetDirectoryName(typeof(WebTests).Assembly.Location) + "/";
	static readonly AppDomain Program;

	static WebTests()
	{
		if (Directory.Exists(Base + "web"))
			Directory.Delete(Base + "web", true);
		Zip(Base + "web.zip", "web/", null, "web/App_Data/", null, "web/Default.aspx", "<%@ Page %>");
		File.WriteAllText(Base + "PritaDex.mdb", "mdb");
		Environment.SetEnvironmentVariable("tmp", Path.GetTempPath());
		Program = AppDomain.CreateDomain("Program", null, new AppDomainSetup { ApplicationBase = Base });
	}
	/// <summary>
	/// Writes a zip of (name, text) pairs; a null text makes a folder entry.
	/// </summary>
	static void Zip(string path, params string[] entries)
	{
		using (ZipArchive zip = new ZipArchive(File.Create(path), ZipArchiveMode.Create))
			for (int n = 0; n < entries.Length; n += 2)
			{
				ZipArchiveEntry e = zip.CreateEntry(entries[n]);
				if (entries[n + 1] != null)
					using (StreamWriter w = new StreamWriter(e.Open()))
						w.Write(entries[n + 1]);
			}
	}

	[Fact]
	public void WebServerUnpacksTheSiteAndUsesTheRemoteHostWithoutALocalServer()
	{
		Program.DoCallBack(InProgram.Unpacks);
	}

	[Fact]
	public void WebServerUsesTheLocalServerThatIsAlreadyRunning()
	{
		Program.DoCallBack(InProgram.UsesTheRunningServer);
	}

	[Fact]
	public void ZipCacheReadsPageAndCodeFromTheSiteZipDownloadedOnce()
	{
		string site = Path.GetTempFileName();
		Zip(site, "WebForms/Page.aspx", "<%@ Page %>", "WebForms/Page.aspx.cs", "class Page { }");
		TcpListener free = new TcpListener(IPAddress.Loopback, 0);
		free.Start();
		string host = "http://localhost:" + ((IPEndPoint)free.LocalEndpoint).Port;
		free.Stop();

		HttpListener listener = new HttpListener();
		listener.Prefixes.Add(host + "/");
		listener.Start();
		string asked = "";
		Task.Run(() =>
		{
			while (true)
			{
				HttpListenerContext c = listener.GetContext();
				asked += c.Request.Url.AbsolutePath + " ";
				byte[] b = File.ReadAllBytes(site);
				c.Response.OutputStream.Write(b, 0, b.Length);
				c.Response.Close();
			}
		});

		Program.SetData("host", host);
		Program.DoCallBack(InProgram.ReadsBoth);
		Assert.Equal("/PritaDex/site.zip ", asked);
		listener.Stop();
		File.Delete(site);
	}

	/// <summary>
	/// Runs in the domain Program; a class of its own, so WebTests' set-up stays in the runner's.
	/// </summary>
	static class InProgram
	{
		public static void Unpacks()
		{
			WebServer server = WebServer.Instance;
			string web = AppDomain.CurrentDomain.BaseDirectory + "web/";
			Assert.Equal("<%@ Page %>", File.ReadAllText(web + "Default.aspx"));
			Assert.Equal("mdb", File.ReadAllText(web + "App_Data/PritaDex.mdb"));

			server.Initialize("http://localhost", 0, "http://demos.example", "/PritaDex");
			Assert.Equal("http://demos.example/PritaDex/Default.aspx", server.ValidateUrl("/PritaDex/Default.aspx"));
		}

		/// <summary>
		/// Starts the development web server on the unpacked site under the server's own process name,
		/// as on Windows, before WebServer's first request.
		/// </summary>
		public static void UsesTheRunningServer()
		{
			WebServer server = WebServer.Instance;
			string web = AppDomain.CurrentDomain.BaseDirectory + "web";
			Directory.CreateDirectory(web + "/bin");
			File.Copy(AppDomain.CurrentDomain.BaseDirectory + "../WebDev.WebServer/WebDev.WebServer.exe", web + "/bin/WebDev.WebServer.exe", true);
			string named = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"), "WebDev.WebServer");
			Directory.CreateDirectory(Path.GetDirectoryName(named));
			File.Copy(Process.GetCurrentProcess().MainModule.FileName, named);
			TcpListener free = new TcpListener(IPAddress.Loopback, 0);
			free.Start();
			int port = ((IPEndPoint)free.LocalEndpoint).Port;
			free.Stop();
			Process running = Process.Start(new ProcessStartInfo(named, string.Format("\"{0}/bin/WebDev.WebServer.exe\" /port:{1} /path:\"{0}\" /vpath:\"/PritaDex\"", web, port)) { UseShellExecute = false });
			try
			{
				string local = "http://localhost:" + port;
				for (int i = 0; ; i++)
				{
					try { new WebClient().DownloadString(local + "/PritaDex"); break; }
					catch (WebException) when (i < 150) { Thread.Sleep(200); }
				}
				server.Initialize("http://localhost", port, "http://demos.example", "/PritaDex");
				Assert.Equal(local + "/PritaDex/Default.aspx", server.ValidateUrl("/PritaDex/Default.aspx"));
			}
			finally
			{
				running.Kill();
				running.WaitForExit();
				Directory.Delete(Path.GetDirectoryName(named), true);
			}
		}

		public static void ReadsBoth()
		{
			WebServer.Instance.Initialize("http://localhost", 0, (string)AppDomain.CurrentDomain.GetData("host"), "/PritaDex");
			Assert.Equal("<%@ Page %>", ZipCache.Instance.GetPageSource("/PritaDex/WebForms/Page.aspx"));
			Assert.Equal("class Page { }", ZipCache.Instance.GetCodeBehind("/PritaDex/WebForms/Page.aspx"));
		}
	}
}
