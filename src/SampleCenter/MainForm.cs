using System;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using C1.Win.C1Chart;

namespace SampleCenter
{
	/// <summary>
	/// The main window: the list of every sample, a strip with the chosen sample's controls, and
	/// the one chart that all samples share.
	/// </summary>
	public class MainForm : Form
	{
		private C1Chart chart = new C1Chart();
		private ListBox list = new ListBox();
		private Panel strip = new Panel();
		private ChartSample current;

		public MainForm()
		{
			Text = "SampleCenter";
			Size = new Size(960, 680);

			CustomPictureBox banner = new CustomPictureBox();
			banner.Dock = DockStyle.Top;
			banner.Height = 36;
			Label title = new Label();
			title.Text = "Chart samples";
			title.Font = new Font(Font.FontFamily, 14, FontStyle.Bold);
			title.BackColor = Color.Transparent;
			title.Dock = DockStyle.Fill;
			title.TextAlign = ContentAlignment.MiddleLeft;
			banner.Controls.Add(title);

			list.Dock = DockStyle.Left;
			list.Width = 150;
			// One instance of every sample class, kept for the life of the window.
			foreach (Type type in typeof(ChartSample).Assembly.GetTypes().Where(t => t.IsSubclassOf(typeof(ChartSample))).OrderBy(t => t.Name))
				list.Items.Add(Activator.CreateInstance(type));
			list.SelectedIndexChanged += new EventHandler(List_SelectedIndexChanged);

			strip.Dock = DockStyle.Top;
			strip.Height = 46;
			// The samples size their controls for a narrower font than Mono's; at 7 pt every caption shows.
			strip.Font = new Font(Font.FontFamily, 7);
			chart.Dock = DockStyle.Fill;

			Controls.AddRange(new Control[] { chart, strip, list, banner });
			list.SelectedIndex = 0;
		}

		/// <summary>
		/// Unloads the last sample, shows the new one's controls and loads it. The chart is not
		/// reset here: each sample resets it or decorates what the last one left.
		/// </summary>
		public void ShowSample(ChartSample sample)
		{
			if (current != null)
				current.Unload(chart);
			strip.Controls.Clear();
			strip.Controls.AddRange(sample.GetControls(chart));
			current = sample;
			sample.Load(chart);
			Text = "SampleCenter - " + sample;
		}

		private void List_SelectedIndexChanged(object sender, EventArgs e)
		{
			ShowSample((ChartSample)list.SelectedItem);
		}
	}
}
