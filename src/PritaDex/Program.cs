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
			NameValueCollection settings = ConfigurationManager.AppSettings;
			WebServer.Instance.Initialize(settings["LocalHost"], int.Parse(settings["LocalPort"]), settings["RemoteHost"], settings["VirtualPath"]);

			Application.EnableVisualStyles();
			Application.Run(new MainForm());
		}
	}
}
