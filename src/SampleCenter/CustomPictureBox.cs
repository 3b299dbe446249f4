/*
 * Paints a PictureBox background as a horizontal gradient that runs from the control colour to the
 * lightest control colour at the midpoint and back again.
 */
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

namespace SampleCenter
{
	class CustomPictureBox : PictureBox
	{
		protected override void OnPaintBackground(PaintEventArgs e)
		{
			// Create a three-color blend from SystemColors.Control to ControlLightLight to SystemColors.Control
			Color[] blendColors = new Color[] { SystemColors.Control, SystemColors.ControlLightLight, SystemColors.Control };
			float[] blendPositions = new float[3] { 0.0f, 0.5f, 1.0f };
			ColorBlend cb = new ColorBlend();
			cb.Colors = blendColors;
			cb.Positions = blendPositions;

			LinearGradientBrush brush = new LinearGradientBrush(ClientRectangle, SystemColors.Control, SystemColors.ControlLightLight, LinearGradientMode.Horizontal);
			// The blend replaces the two colours given to the constructor, with stops at 0, 0.5
			// and 1 across the width.
			brush.InterpolationColors = cb;

			e.Graphics.FillRectangle(brush, ClientRectangle);

			brush.Dispose();
		}
	}
}
