using System;
using System.IO;
using System.IO.Compression;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Text.RegularExpressions;
using System.Threading;
using System.Windows.Forms;
using Xunit;

/// <summary>
/// PritaDex as the README starts it: its Main runs in a domain of its own, in a folder holding the
/// program, the built web.zip and PritaDex.mdb, with the server stand-in in mono's runtime
/// directory and a free port in its settings.
/// </summary>
public class MainWindowTests
{
	static readonly string Out = Path.GetFullPath(Path.GetDirectoryName(typeof(MainWindowTests).Assembly.Location) + "/../");

	[Fact]
	public void ChoosingAVariationStartsTheServerAndShowsItsTextsAndSource()
	{
		string server = Path.Combine(RuntimeEnvironment.GetRuntimeDirectory(), "WebDev.WebServer.EXE");
		string built = Out + "WebDev.WebServer/WebDev.WebServer.exe";
		if (!File.Exists(server) || !File.ReadAllBytes(server).SequenceEqual(File.ReadAllBytes(built)))
			File.Copy(built, server, true);

		string dir = Path.Combine(Path.GetTempPath(), "PritaDex.Tests-" + Guid.NewGuid().ToString("N")) + "/";
		Directory.CreateDirectory(dir + "tmp");
		Environment.SetEnvironmentVariable("tmp", dir + "tmp");
		foreach (string file in Directory.GetFiles(Path.GetDirectoryName(typeof(MainWindowTests).Assembly.Location)))
			File.Copy(file, dir + Path.GetFileName(file));
		TcpListener free = new TcpListener(IPAddress.Loopback, 0);
		free.Start();
		string port = ((IPEndPoint)free.LocalEndpoint).Port.ToString();
		free.Stop();
		File.WriteAllText(dir + "PritaDex.exe.config", Regex.Replace(File.ReadAllText(Out + "PritaDex/PritaDex.exe.config"), "(\"LocalPort\" value=\")\\d+", "${1}" + port));

		// The splitter pages have no texts: the site served gets them on the Horizontal page.
		string stage = dir + "stage/";
		ZipFile.ExtractToDirectory(Out + "PritaDex/web.zip", stage);
		string code = stage + "web/WebForms/C1WebSplitter/Horizontal.aspx.cs";
		File.WriteAllText(code, File.ReadAllText(code)
			.Replace("public partial class", "[C1Instructions(\"Drag the bar.\")]\npublic partial class")
			.Replace("public void MinimumSize()", "[C1Description(\"Panels keep a \\\"minimum\\\" size.\")]\npublic void MinimumSize()"));
		ZipFile.CreateFromDirectory(stage, dir + "web.zip");

		AppDomain program = AppDomain.CreateDomain("PritaDex", null, new AppDomainSetup { ApplicationBase = dir, ConfigurationFile = dir + "PritaDex.exe.config" });
		Thread main = new Thread(() => program.ExecuteAssembly(dir + "PritaDex.exe"));
		main.SetApartmentState(ApartmentState.STA);
		main.Start();
		program.DoCallBack(InProgram.Choose);
		main.Join();
		string[] shown = (string[])program.GetData("shown");
		string script = new WebClient().DownloadString("http://localhost:" + port + "/PritaDex/scripts/C1WebExamples.js");
		int zips = Directory.GetFiles(dir + "tmp", "*.zip").Length;
		// The program's domain stays for the runner's process to end (unloading it can abort Mono's timer
		// thread); the server it started is ended as the unloading did, by WebServer's finalizer.
		program.DoCallBack(InProgram.StopServer);
		Directory.Delete(dir, true);

		Assert.Equal("Compound|Full Size|Horizontal|Vertical Minimum Size|Incremental Resizing|Continuous Resizing", shown[0]);
		Assert.Contains("function SetTitle", script);
		Assert.Equal("Panels keep a \"minimum\" size.", shown[1]);
		Assert.Equal("Drag the bar.", shown[2]);
		Assert.Contains("Inherits=\"WebForms_C1WebSplitter_Horizontal\"", shown[3]);
		Assert.Contains("C1WebSplitter1.Panel1.MinSize = 90;", shown[4]);
		Assert.Contains("C1WebSplitter1.Panel1.MinSize = 90;", shown[5]);
		Assert.Equal(1, zips);
	}

	/// <summary>
	/// Runs in the program's domain: chooses Horizontal's first variation in the tree, waits for the
	/// texts, then chooses its second and waits for its code, and closes the window.
	/// </summary>
	static class InProgram
	{
		public static void Choose()
		{
			while (Application.OpenForms.Count == 0 || !Application.OpenForms[0].IsHandleCreated)
				Thread.Sleep(100);
			Form form = Application.OpenForms[0];
			TreeView tree = (TreeView)form.Controls.Find("tree", true)[0];
			TreeNode product = null, demo = null;
			form.Invoke((MethodInvoker)delegate
			{
				product = tree.Nodes.Cast<TreeNode>().First(n => n.Text == "WebSplitter for ASP.NET");
				demo = product.Nodes[2].Nodes[2];
				tree.SelectedNode = demo.Nodes[0];
			});
			string[] shown = null;
			for (int i = 0; i < 600 && (shown == null || shown[4] == ""); i++)
			{
				Thread.Sleep(200);
				form.Invoke((MethodInvoker)delegate
				{
					shown = new string[] {
						string.Join("|", product.Nodes.Cast<TreeNode>().Select(n => n.Text)) + " " + string.Join("|", demo.Nodes.Cast<TreeNode>().Select(n => n.Text)),
						Text(form, "Description"), Text(form, "Instructions"), Text(form, "PageSource"), Text(form, "CodeBehind") };
				});
			}
			TextBox code = (TextBox)form.Controls.Find("CodeBehind", true)[0];
			form.Invoke((MethodInvoker)delegate { code.Text = ""; tree.SelectedNode = demo.Nodes[1]; });
			string second = "";
			for (int i = 0; i < 600 && second == ""; i++)
			{
				Thread.Sleep(200);
				form.Invoke((MethodInvoker)delegate { second = code.Text; });
			}
			AppDomain.CurrentDomain.SetData("shown", shown.Concat(new string[] { second }).ToArray());
			form.Invoke((MethodInvoker)form.Close);
		}

		public static void StopServer()
		{
			typeof(C1.Demo.WebServer).GetMethod("Finalize", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(C1.Demo.WebServer.Instance, null);
		}

		static string Text(Form form, string name)
		{
			return form.Controls.Find(name, true)[0].Text;
		}
	}
}

/// <summary>
/// The build's web.zip: what WebServer unpacks and ZipCache reads, made from whatever the site holds.
/// </summary>
public class WebZipTests
{
	static readonly string Root = Path.GetFullPath(Path.GetDirectoryName(typeof(WebZipTests).Assembly.Location) + "/../../");

	[Fact]
	public void WebZipHoldsTheSiteHostedInTheWindowAndSiteZipEveryPageWithItsCode()
	{
		using (ZipArchive web = ZipFile.OpenRead(Root + "out/PritaDex/web.zip"))
		{
			Assert.Contains("<add key=\"WinFormsHost\" value=\"true\" />", Text(web.GetEntry("web/web.config")));
			Assert.NotNull(web.GetEntry("web/bin/ControlExplorer.dll"));
			Assert.NotNull(web.GetEntry("web/bin/WebDev.WebServer.exe"));
			using (ZipArchive site = new ZipArchive(web.GetEntry("web/site.zip").Open()))
			{
				string[] pages = Directory.GetFiles(Root + "ControlExplorer/WebForms", "*.aspx", SearchOption.AllDirectories);
				Assert.NotEmpty(pages);
				foreach (string page in pages)
					foreach (string file in new string[] { page, page + ".cs" })
						Assert.Equal(File.ReadAllText(file), Text(site.GetEntry(file.Substring(Root.Length + "ControlExplorer/".Length))));
			}
		}
	}

	static string Text(ZipArchiveEntry entry)
	{
		using (StreamReader reader = new StreamReader(entry.Open()))
			return reader.ReadToEnd();
	}
}
