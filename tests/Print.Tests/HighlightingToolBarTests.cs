/*
 * Tests the hover swap of HighlightingToolBar. When the mouse is over an enabled button, that
 * button's image in ImageList is expected to be exchanged with the one in ImageListHi, and swapped
 * back when the mouse leaves. A disabled button keeps its normal image. Bar exposes the protected
 * mouse handlers so the test can drive them without real input.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using C1.Win.Misc;
using Xunit;

public class HighlightingToolBarTests
{
	class Bar : HighlightingToolBar
	{
		public void Enter() { OnMouseEnter(EventArgs.Empty); }
		public void Move(Point p) { OnMouseMove(new MouseEventArgs(MouseButtons.None, 0, p.X, p.Y, 0)); }
		public void Leave() { OnMouseLeave(EventArgs.Empty); }
	}

	/// <summary>
	/// Two solid 16×16 images per list, so the pixel at (8,8) tells which list an image came from.
	/// </summary>
	static ImageList Images(Color color)
	{
		ImageList list = new ImageList();
		for (int i = 0; i < 2; i++)
		{
			Bitmap b = new Bitmap(16, 16);
			using (Graphics g = Graphics.FromImage(b)) g.Clear(color);
			list.Images.Add(b);
		}
		return list;
	}

	static Color Pixel(ImageList list, int i) { return ((Bitmap) list.Images[i]).GetPixel(8, 8); }

	[Fact]
	public void HoveredButtonShowsItsHighlightImage()
	{
		Bar bar = new Bar { ImageList = Images(Color.Red), ImageListHi = Images(Color.Blue) };
		bar.Buttons.Add(new ToolBarButton("one") { ImageIndex = 0 });
		// The second button is disabled so the test can check that hovering it changes nothing.
		bar.Buttons.Add(new ToolBarButton("two") { ImageIndex = 1, Enabled = false });
		using (Form form = new Form())
		{
			form.Controls.Add(bar);
			form.Show();
			form.Activate();
			// Pumping messages lets the shown form lay out the bar, so the button rectangles used
			// below are real.
			Application.DoEvents();
			bar.Enter();
			bar.Move(Center(bar.Buttons[1].Rectangle));
			Assert.Equal(Color.Red.ToArgb(), Pixel(bar.ImageList, 1).ToArgb());
			bar.Move(Center(bar.Buttons[0].Rectangle));
			Assert.Equal(Color.Blue.ToArgb(), Pixel(bar.ImageList, 0).ToArgb());
			Assert.Equal(Color.Red.ToArgb(), Pixel(bar.ImageListHi, 0).ToArgb());
			bar.Leave();
			Assert.Equal(Color.Red.ToArgb(), Pixel(bar.ImageList, 0).ToArgb());
		}
	}

	/// <summary>
	/// Integer division, so a rectangle (0,0,23,22) gives the point (11,11).
	/// </summary>
	static Point Center(Rectangle r) { return new Point(r.X + r.Width / 2, r.Y + r.Height / 2); }
}
