// Example of the C1 library (src/C1, src/LanleTo): a page range, a type looked up by name, C1Stack and Pair, and the HighlightingToolBar.
using System;
using System.Drawing;
using System.Windows.Forms;
using C1.C1PrintDocument;
using C1.Win.Misc;
using LanleTo;

static class Program
{
	[STAThread]
	static void Main(string[] args)
	{
		PrintPageRange range = new PrintPageRange("1,3-5,9-");
		Console.Write("Pages of \"1,3-5,9-\" up to 12:");
		for (int p = 1; p <= 12; p++)
			if (range.IsPageInRange(p)) Console.Write(" " + p);
		Console.WriteLine();

		Console.WriteLine("FindTypeByName(\"System.Data.DataSet\"): " + FindTypeByName.Find("System.Data.DataSet").Assembly.FullName);

		C1Stack stack = new C1Stack();
		stack.Push(new Pair("first", 1));
		stack.Push(new Pair("second", 2));
		while (!stack.IsEmpty)
		{
			Pair pair = (Pair) stack.Pop();
			Console.WriteLine("Popped " + pair.First + " = " + pair.Second);
		}

		// Hovering a button swaps its gray image for the blue one. With --close the form closes after a second.
		HighlightingToolBar bar = new HighlightingToolBar();
		bar.ImageList = Images(Color.Gray);
		bar.ImageListHi = Images(Color.Blue);
		for (int i = 0; i < 3; i++)
			bar.Buttons.Add(new ToolBarButton("Button " + (i + 1)) { ImageIndex = i });
		Form form = new Form { Text = "HighlightingToolBar" };
		form.Controls.Add(bar);
		if (Array.IndexOf(args, "--close") >= 0)
		{
			Timer timer = new Timer { Interval = 1000 };
			timer.Tick += delegate { form.Close(); };
			timer.Start();
		}
		Application.Run(form);
	}

	static ImageList Images(Color color)
	{
		ImageList list = new ImageList();
		for (int i = 0; i < 3; i++)
		{
			Bitmap b = new Bitmap(16, 16);
			using (Graphics g = Graphics.FromImage(b))
				g.FillRectangle(new SolidBrush(color), 0, 0, 16, 4 + 4 * i);
			list.Images.Add(b);
		}
		return list;
	}
}
