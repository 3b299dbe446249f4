using System;
using System.Collections.Specialized;
using System.Diagnostics;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Text.RegularExpressions;
using System.Threading;
using Xunit;

/// <summary>
/// Starts the site's web server (ControlExplorer/bin/WebDev.WebServer.exe, as the README does) on a
/// free loopback port under /PritaDex, serving a copy of ControlExplorer with the pages of
/// tests/Web.Tests/Pages under WebForms/Tests/.
/// </summary>
public sealed class SiteServer : IDisposable
{
    public static readonly string Root = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(typeof(SiteServer).Assembly.Location), "../.."));
    public readonly string Site = Path.Combine(Path.GetTempPath(), "Web.Tests-" + Guid.NewGuid().ToString("N"));
    readonly Process server;
    readonly int port;

    public SiteServer() : this(false) { }

    /// <summary>leftOut: a line of web.config that the copy goes without.</summary>
    internal SiteServer(bool winFormsHost, string leftOut = null)
    {
        Copy(Path.Combine(Root, "ControlExplorer"), Site);
        Copy(Path.Combine(Root, "tests/Web.Tests/Pages"), Path.Combine(Site, "WebForms/Tests"));
        // The site makes its database anew from App_Data/Northwind.sql.
        File.Delete(Path.Combine(Site, "App_Data/Northwind.db"));
        string config = Path.Combine(Site, "web.config");
        File.WriteAllText(config, File.ReadAllText(config).Replace("\"WinFormsHost\" value=\"false\"", "\"WinFormsHost\" value=\"" + (winFormsHost ? "true" : "false") + "\""));
        if (leftOut != null)
            File.WriteAllText(config, File.ReadAllText(config).Replace(leftOut, ""));

        TcpListener free = new TcpListener(IPAddress.Loopback, 0);
        free.Start();
        port = ((IPEndPoint)free.LocalEndpoint).Port;
        free.Stop();
        server = Process.Start(new ProcessStartInfo("mono", string.Format("\"{0}\" /port:{1} /path:\"{2}\" /vpath:\"/PritaDex\"",
            Path.Combine(Site, "bin/WebDev.WebServer.exe"), port, Site)) { UseShellExecute = false });
        for (int i = 0; ; i++)
        {
            try { Get("scripts/C1WebExamples.js"); break; }
            catch (WebException) when (i < 150) { Thread.Sleep(200); }
        }
    }

    static void Copy(string from, string to)
    {
        Directory.CreateDirectory(to);
        foreach (string file in Directory.GetFiles(from))
            File.Copy(file, Path.Combine(to, Path.GetFileName(file)));
        foreach (string folder in Directory.GetDirectories(from))
            Copy(folder, Path.Combine(to, Path.GetFileName(folder)));
    }

    public string Url(string page)
    {
        return string.Format("http://localhost:{0}/PritaDex/{1}", port, page);
    }

    public string Get(string page)
    {
        using (WebClient client = new WebClient())
            return client.DownloadString(Url(page));
    }

    /// <summary>Posts the page's form back: its hidden fields, then the given names and values.</summary>
    public string PostBack(string page, string html, params string[] fields)
    {
        NameValueCollection form = new NameValueCollection();
        foreach (Match field in Regex.Matches(html, "<input type=\"hidden\" name=\"([^\"]*)\" id=\"[^\"]*\" value=\"([^\"]*)\""))
            form[field.Groups[1].Value] = WebUtility.HtmlDecode(field.Groups[2].Value);
        for (int i = 0; i < fields.Length; i += 2)
            form[fields[i]] = fields[i + 1];
        using (WebClient client = new WebClient())
            return Encoding.UTF8.GetString(client.UploadValues(Url(page), form));
    }

    public void Dispose()
    {
        server.Kill();
        server.WaitForExit();
        Directory.Delete(Site, true);
    }
}

/// <summary>Test classes marked [Collection("Site")] share one server, handed to their constructor.</summary>
[CollectionDefinition("Site")]
public class SiteCollection : ICollectionFixture<SiteServer>
{
}
