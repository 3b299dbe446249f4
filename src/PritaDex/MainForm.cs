using System;
using System.Drawing;
using System.Net;
using System.Text.RegularExpressions;
using System.Threading;
using System.Threading.Tasks;
using System.Windows.Forms;
using System.Xml;
using C1.Demo;

namespace PritaDex
{
	/// <summary>
	/// The demos of the site's PritaDex.xml in a tree; a chosen demo or variation is shown in the
	/// browser, with its description, instructions, page source and code behind in tabs below.
	/// </summary>
	public class MainForm : Form
	{
		private ToolStrip toolStrip = new ToolStrip();
		private ToolStripLabel title = new ToolStripLabel();
		private TreeView tree = new TreeView();
		private WebBrowser browser = new WebBrowser();
		private TabControl tabs = new TabControl();
		private TextBox description, instructions, pageSource, codeBehind;

		// WebServer and ZipCache are used by one reading at a time.
		private static readonly object reading = new object();

		public MainForm()
		{
			Text = "PritaDex";
			Size = new Size(960, 680);

			toolStrip.Renderer = new C1DevToolRenderer();
			toolStrip.Items.Add(title);

			tree.Name = "tree";
			tree.Dock = DockStyle.Fill;
			tree.ImageList = new ImageList();
			string[] images = { "product", "feature", "demo", "variation" };
			Color[] colors = { Color.SteelBlue, Color.Goldenrod, Color.SeaGreen, Color.IndianRed };
			for (int i = 0; i < images.Length; i++)
			{
				Bitmap image = new Bitmap(16, 16);
				using (Graphics g = Graphics.FromImage(image))
				using (Brush br = new SolidBrush(colors[i]))
					g.FillRectangle(br, 3, 3, 10, 10);
				tree.ImageList.Images.Add(images[i], image);
			}
			tree.AfterSelect += new TreeViewEventHandler(tree_AfterSelect);

			browser.Dock = DockStyle.Fill;
			tabs.Dock = DockStyle.Fill;
			description = AddTab("Description");
			instructions = AddTab("Instructions");
			pageSource = AddTab("Page Source");
			codeBehind = AddTab("Code Behind");

			SplitContainer right = new SplitContainer();
			right.Dock = DockStyle.Fill;
			right.Orientation = Orientation.Horizontal;
			right.Panel1.Controls.Add(browser);
			right.Panel2.Controls.Add(tabs);
			SplitContainer split = new SplitContainer();
			split.Dock = DockStyle.Fill;
			split.Panel1.Controls.Add(tree);
			split.Panel2.Controls.Add(right);
			Controls.Add(split);
			Controls.Add(toolStrip);
			split.SplitterDistance = 260;
			right.SplitterDistance = 380;

			// The site that WebServer unpacked beside the program.
			XmlDocument doc = new XmlDocument();
			doc.Load(AppDomain.CurrentDomain.BaseDirectory + "web/App_Data/PritaDex.xml");
			AddNodes(tree.Nodes, doc.DocumentElement, null);
			tree.TreeViewNodeSorter = new TreeNodeSorter();
		}

		private TextBox AddTab(string text)
		{
			TextBox box = new TextBox();
			box.Name = text.Replace(" ", "");
			box.Multiline = true;
			box.ReadOnly = true;
			box.ScrollBars = ScrollBars.Both;
			box.WordWrap = false;
			box.Dock = DockStyle.Fill;
			TabPage page = new TabPage(text);
			page.Controls.Add(box);
			tabs.TabPages.Add(page);
			return box;
		}

		/// <summary>
		/// Products, features, demos and variations, each with the image of its kind; a demo's tag
		/// has its url, a variation's the demo's url asking for the variation's method.
		/// </summary>
		private void AddNodes(TreeNodeCollection nodes, XmlElement parent, string url)
		{
			foreach (XmlNode child in parent.ChildNodes)
			{
				XmlElement element = child as XmlElement;
				if (element == null) continue;

				TreeNode node = nodes.Add(element.GetAttribute("name"));
				node.ImageKey = node.SelectedImageKey = element.Name;
				if (element.Name == "demo")
				{
					url = element.GetAttribute("url");
					node.Tag = new DemoTag(null, url);
				}
				else if (element.Name == "variation")
					node.Tag = new DemoTag(null, url + "?Variation=" + element.GetAttribute("method"));
				AddNodes(node.Nodes, element, url);
			}
		}

		private async void tree_AfterSelect(object sender, TreeViewEventArgs e)
		{
			DemoTag tag = e.Node.Tag as DemoTag;
			if (tag == null) return;

			title.Text = e.Node.ImageKey == "variation" ? string.Format("{0} ({1})", e.Node.Parent.Text, e.Node.Text) : e.Node.Text;
			string address = WebServer.Instance.ValidateUrl(tag.Url);
			browser.Navigate(address);

			string[] texts = await Task.Run(() => Read(tag.Url, address));
			if (tree.SelectedNode != e.Node) return;
			description.Text = texts[0];
			instructions.Text = texts[1];
			pageSource.Text = texts[2].Replace("\r\n", "\n").Replace("\n", "\r\n");
			codeBehind.Text = texts[3].Replace("\r\n", "\n").Replace("\n", "\r\n");
		}

		/// <summary>
		/// The texts BlankPage writes into its hidden inputs, read from the page the server returns
		/// (a server just started may not answer at once), then the page's markup and code, asked of
		/// ZipCache by the page's url without its query, so variations share one download.
		/// </summary>
		private static string[] Read(string url, string address)
		{
			lock (reading)
			{
				string file = url.Split('?')[0];
				string page = null;
				using (WebClient web = new WebClient())
					for (int i = 0; page == null; i++)
					{
						try { page = web.DownloadString(address); }
						catch (WebException x) when (x.Response == null && i < 100) { Thread.Sleep(300); }
					}
				return new string[] { Hidden(page, "__C1Description"), Hidden(page, "__C1Instructions"),
					ZipCache.Instance.GetPageSource(file), ZipCache.Instance.GetCodeBehind(file) };
			}
		}

		private static string Hidden(string page, string id)
		{
			Match m = Regex.Match(page, "<input type=\"hidden\" id=\"" + id + "\" value=\"([^\"]*)\"");
			return WebUtility.HtmlDecode(m.Groups[1].Value);
		}
	}
}
