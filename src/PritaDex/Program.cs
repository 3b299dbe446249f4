using System;
using System.Collections.Specialized;
using System.Configuration;
using System.Windows.Forms;
using C1.Demo;

namespace PritaDex
{
	static class Program
	{
		/// <summary>
		/// The local server's host, port and virtual path, and the host used without it, come from
		/// the settings (PritaDex.exe.config).
		/// </summary>
		[STAThread]
		static void Main()
		{
			NameValueCollection s = ConfigurationManager.AppSettings;
			WebServer.Instance.Initialize(s["LocalHost"], int.Parse(s["LocalPort"]), s["RemoteHost"], s["VirtualPath"]);

			Application.EnableVisualStyles();
			Application.Run(new MainForm());
		}
	}
}
