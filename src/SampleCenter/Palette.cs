using System.Drawing;

namespace SampleCenter
{
	/// <summary>
	/// The samples' colours: three dark and light pairs that contrast, a light back colour and the
	/// fore colour.
	/// </summary>
	public static class Palette
	{
		public static readonly Color Dark1 = Color.FromArgb(0, 51, 128);
		public static readonly Color Light1 = Color.FromArgb(140, 180, 255);
		public static readonly Color Dark2 = Color.FromArgb(150, 20, 20);
		public static readonly Color Light2 = Color.FromArgb(255, 160, 140);
		public static readonly Color Dark3 = Color.FromArgb(20, 100, 40);
		public static readonly Color Light3 = Color.FromArgb(150, 220, 150);
		public static readonly Color Back3 = Color.FromArgb(235, 245, 235);
		public static readonly Color Fore = Color.FromArgb(32, 32, 32);
	}
}
