/*
 * Custom ToolStrip renderer that draws no border and fills the strip background with a vertical
 * gradient taken from the professional overflow-button colors.
 */
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

namespace PritaDex
{
	class C1DevToolRenderer : ToolStripProfessionalRenderer
	{
		/// <summary>
		/// An empty override suppresses the default border.
		/// </summary>
		protected override void OnRenderToolStripBorder(ToolStripRenderEventArgs e) 
		{
		}

		protected override void OnRenderToolStripBackground(ToolStripRenderEventArgs e)
		{
			// fill background of the menu
			Graphics g = e.Graphics;
			Rectangle rc = e.AffectedBounds;
			// Moving the top down by 2 leaves the first two pixel rows unpainted, while the bottom
			// edge stays put.
			rc.Y += 2;
			rc.Height -= 2;
			Color c0 = ProfessionalColors.OverflowButtonGradientMiddle;
			Color c1 = ProfessionalColors.OverflowButtonGradientEnd;
			using (Brush br = new LinearGradientBrush(rc, c0, c1, LinearGradientMode.Vertical)) {
				g.FillRectangle(br, rc);
			}
		}
	}
}
