/*
 * Five chart samples derived from ChartSample each build a row of WinForms controls the first time
 * the Controls getter runs and keep that array. Each sample sets up the chart in Load and changes
 * it from the control event handlers. Borders and Fonts keep a reference to the border or style of
 * the chart element picked in their first combo. Choosing an element loads its current values into
 * the editors, and every other editor writes back through that reference. Both Load methods read
 * _controls[0] directly, so they rely on the Controls getter having already built the array.
 * AlphaBlending varies series alpha, chart type and 3D angles, while Translate and Scale leave one
 * mouse-driven interaction enabled and offer a Reset button.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using C1.Win.C1Chart;

namespace SampleCenter
{
	#region Borders
	/// <summary>
	/// Summary description for Borders.
	/// </summary>
	public class Borders : ChartSample
	{
		/// <summary>
		/// Holds the built controls; it stays null until the getter first runs, and every later
		/// call returns the same array.
		/// </summary>
		private Control[] _controls;
		private ComboBox cbElement;
		private ComboBox cbBorderStyle;
		private NumericUpDown udThickness;
		private NumericUpDown udRounding;
		private Button btnColor;
		/// <summary>
		/// Border of the element currently chosen in cbElement, and the target every editor handler
		/// writes to. While it is null the handlers change nothing.
		/// </summary>
		private Border _border;

		protected override Control[] Controls
		{
			get
			{
				if (_controls == null)
				{
					cbElement = new ComboBox();
					cbElement.BackColor = SystemColors.Control;
					cbElement.DropDownStyle = ComboBoxStyle.DropDownList;
					cbElement.Items.AddRange(new object[] {
														"ChartArea",
														"Header",
														"Footer",
														"Legend"});
					cbElement.Location = new Point(10, 0);
					// Text is set before the SelectedIndexChanged handler is attached below, so
					// this first selection doesn't run it; Load calls the handler itself instead.
					cbElement.Text = "ChartArea";
					cbElement.Width = 75;
					cbElement.SelectedIndexChanged += new System.EventHandler(this.ComboBoxChartElement_SelectedIndexChanged);

					cbBorderStyle = new ComboBox();
					cbBorderStyle.BackColor = SystemColors.Control;
					cbBorderStyle.DropDownStyle = ComboBoxStyle.DropDownList;
					FillComboBox(cbBorderStyle, typeof(BorderStyleEnum));
					// None is taken out of the list, so this combo offers only visible border
					// styles.
					cbBorderStyle.Items.Remove(BorderStyleEnum.None);
					cbBorderStyle.Width = 85;
					cbBorderStyle.Location = new Point(cbElement.Right + 5, 0);
					cbBorderStyle.SelectedIndexChanged += new System.EventHandler(this.ComboBoxBorder_SelectedIndexChanged);

					btnColor = new Button();
					btnColor.Location = new Point(cbBorderStyle.Right + 5, 0);
					btnColor.FlatStyle = FlatStyle.Flat;
					btnColor.Width = 45;
					btnColor.Height = 21;
					btnColor.Text = "Color";
					btnColor.Click += new System.EventHandler(this.ButtonColor_Click);
					// Any change of the button's color, from the dialog or from loading an
					// element, runs the handler that picks readable text.
					btnColor.BackColorChanged += new System.EventHandler(this.ButtonColor_BackColorChanged);
					
					Label lblThickness = new Label();
					lblThickness.Location = new Point(btnColor.Right + 5, 0);
					lblThickness.TextAlign = ContentAlignment.MiddleRight;
					lblThickness.Text = "Thickness";
					lblThickness.Width = 55;

					udThickness = new NumericUpDown();
					udThickness.Location = new Point(lblThickness.Right + 2, 2);
					udThickness.Width = 35;
					udThickness.BackColor = SystemColors.Control;
					// Thickness edits are limited to 1 to 10 and rounding edits to 0 to 20, and
					// only these values are written back to the border.
					udThickness.Minimum = 1;
					udThickness.Maximum = 10;
					udThickness.ValueChanged += new System.EventHandler(this.Thickness_ValueChanged);

					Label lblRounding = new Label();
					lblRounding.Location = new Point(udThickness.Right + 5, 0);
					lblRounding.TextAlign = ContentAlignment.MiddleRight;
					lblRounding.Text = "Rounding";
					lblRounding.Width = 55;

					udRounding = new NumericUpDown();
					udRounding.Location = new Point(lblRounding.Right + 2, 2);
					udRounding.Width = 35;
					udRounding.BackColor = SystemColors.Control;
					udRounding.Minimum = 0;
					udRounding.Maximum = 20;
					udRounding.ValueChanged += new System.EventHandler(this.Rounding_ValueChanged);

					// Load finds cbElement as element 0, so it must stay first in this array.
					_controls = new Control[] { cbElement, cbBorderStyle, btnColor, lblThickness, udThickness, lblRounding, udRounding};
				}

				return _controls;
			}
		}

		public override void Load(C1Chart c1chart1) 
		{
			base.Load(c1chart1);

			// All four elements start with an Inset border, so the editors show Inset whichever
			// element is picked first.
			c1chart1.ChartArea.Style.Border.BorderStyle = BorderStyleEnum.Inset;

			c1chart1.Legend.Visible = true;
			c1chart1.Legend.Text = "Legend";
			c1chart1.Legend.Style.Border.BorderStyle = BorderStyleEnum.Inset;

			c1chart1.Header.Visible = true;
			c1chart1.Header.Text = "Header";
			c1chart1.Header.Style.Border.BorderStyle = BorderStyleEnum.Inset;

			c1chart1.Footer.Visible = true;
			c1chart1.Footer.Text = "Footer";
			c1chart1.Footer.Style.Border.BorderStyle = BorderStyleEnum.Inset;

			// Runs the element handler by hand so _border and the editors match the preselected
			// ChartArea before the user touches anything.
			ComboBoxChartElement_SelectedIndexChanged(_controls[0], EventArgs.Empty);
		}

		private void ComboBoxChartElement_SelectedIndexChanged(object sender, EventArgs e)
		{
			ComboBox cb = (ComboBox)sender;
			// The handler switches on the displayed text, not the index, so these labels must stay
			// the same as the items added to cbElement.
			switch (cb.Text)
			{
				case "ChartArea":
					_border = c1chart1.ChartArea.Style.Border;
					break;
				case "Legend":
					_border = c1chart1.Legend.Style.Border;
					break;
				case "Header":
					_border = c1chart1.Header.Style.Border;
					break;
				case "Footer":
					_border = c1chart1.Footer.Style.Border;
					break;
			}

			// _border can only still be null here if no case has ever matched.
			if (_border != null)
			{
				// A border with an empty or transparent color gets Palette.Fore written into the
				// chart itself, so the color button never shows an invisible color.
				if (_border.Color.IsEmpty || _border.Color.Equals(Color.Transparent))
				{
					_border.Color = Palette.Fore;
				}
				// _border already points at the new element, so any editor events fired by these
				// assignments write the element's own values back to it.
				btnColor.BackColor = _border.Color;
				udThickness.Value = _border.Thickness;
				udRounding.Value = _border.Rounding.All;
				cbBorderStyle.SelectedItem = _border.BorderStyle;
			}
		}

		private void ComboBoxBorder_SelectedIndexChanged(object sender, EventArgs e)
		{
			ComboBox cb = (ComboBox)sender;
			if (_border != null && cb.SelectedItem != null)
			{
				_border.BorderStyle = (BorderStyleEnum)cb.SelectedItem;
				// Changing the style also copies the button color onto the border, keeping the two
				// in step.
				_border.Color = btnColor.BackColor;
			}
		}

		private void ButtonColor_Click(object sender, EventArgs e)
		{
			Button btn = (Button)sender;
			// The dialog opens on the button's current color. Cancelling leaves both the button
			// and the border unchanged.
			ColorDialog cd = new ColorDialog();
			cd.Color = btn.BackColor;
			if (cd.ShowDialog() == DialogResult.OK)
			{
				btn.BackColor = cd.Color;
				if (_border != null)
				{
					_border.Color = btn.BackColor;
				}
			}
		}

		private void Thickness_ValueChanged(object sender, EventArgs e)
		{
			NumericUpDown ud = (NumericUpDown)sender;
			// The up-down has no decimal places and a range of 1 to 10, so the cast to int loses
			// nothing.
			if (_border != null) _border.Thickness = (int)ud.Value;
		}

		private void Rounding_ValueChanged(object sender, EventArgs e)
		{
			NumericUpDown ud = (NumericUpDown)sender;
			// One value is applied to every corner through Rounding.All.
			if (_border != null) _border.Rounding.All = (int)ud.Value;
		}

		private void ButtonColor_BackColorChanged(object sender, EventArgs e)
		{
			Button btn = (Button)sender;
			// GetBrightness gives the HSL lightness from 0 to 1. Navy, at about 0.25, gets white
			// text, while yellow at exactly 0.5 gets black.
			if (btn.BackColor.GetBrightness() < 0.5)
				btn.ForeColor = Color.White;
			else
				btn.ForeColor = Color.Black;
		}
	}
	#endregion
	
	#region Fonts
	/// <summary>
	/// Summary description for Fonts.
	/// </summary>
	public class Fonts : ChartSample
	{
		private Control[] _controls;
		private ComboBox cbElement;
		private ComboBox cbFont;
		private ComboBox cbSize;
		private CheckBox checkBoxBold;
		private CheckBox checkBoxItalic;
		/// <summary>
		/// Style of the element chosen in cbElement. Font edits replace its Font with a new Font
		/// object rather than changing the old one.
		/// </summary>
		private Style _style;

		protected override Control[] Controls
		{
			get
			{
				if (_controls == null)
				{
					cbElement = new ComboBox();
					cbElement.BackColor = SystemColors.Control;
					cbElement.DropDownStyle = ComboBoxStyle.DropDownList;
					cbElement.Items.AddRange(new object[] {
														"Header",
														"Footer",
														"Legend"});
					cbElement.Location = new Point(10, 0);
					cbElement.Text = "Header";
					cbElement.Width = 60;
					cbElement.SelectedIndexChanged += new System.EventHandler(this.ComboBoxChartElement_SelectedIndexChanged);

					cbFont = new ComboBox();
					cbFont.BackColor = SystemColors.Control;
					cbFont.DropDownStyle = ComboBoxStyle.DropDownList;
					// Lists every installed font family by name. Selecting a name that matches an
					// entry is what fires the font handler.
					System.Drawing.FontFamily[] fontFamilies = System.Drawing.FontFamily.Families;
					string[] fonts = new string[fontFamilies.Length];
					for (int i = 0; i < fonts.Length; i++)
					{
						fonts[i] = fontFamilies[i].Name;
					}
					cbFont.Items.AddRange(fonts);
					cbFont.Location = new Point(cbElement.Right + 10, 0);
					cbFont.SelectedIndexChanged += new System.EventHandler(this.ComboBoxFont_SelectedIndexChanged);

					cbSize = new ComboBox();
					cbSize.BackColor = SystemColors.Control;
					cbSize.DropDownStyle = ComboBoxStyle.DropDownList;
					// The sizes are stored as boxed ints, which is why the handlers cast
					// SelectedItem straight to int.
					cbSize.Items.AddRange(new object[] {
														8, 10, 12, 16, 20, 24, 32});
					cbSize.Location = new Point(cbFont.Right + 10, 0);
					cbSize.Width = 40;
					cbSize.SelectedIndexChanged += new System.EventHandler(this.ComboBoxSize_SelectedIndexChanged);

					checkBoxBold = new CheckBox();
					checkBoxBold.Location = new Point(cbSize.Right + 10, 0);
					checkBoxBold.FlatStyle = FlatStyle.Flat;
					checkBoxBold.Width = 45;
					checkBoxBold.Text = "Bold";
					checkBoxBold.CheckedChanged += new System.EventHandler(this.CheckBoxBold_CheckChanged);

					checkBoxItalic = new CheckBox();
					checkBoxItalic.Location = new Point(checkBoxBold.Right + 10, 0);
					checkBoxItalic.FlatStyle = FlatStyle.Flat;
					checkBoxItalic.Text = "Italic";
					checkBoxItalic.CheckedChanged += new System.EventHandler(this.CheckBoxItalic_CheckChanged);

					_controls = new Control[] { cbElement, cbFont, cbSize, checkBoxBold, checkBoxItalic };
				}

				return _controls;
			}
		}

		public override void Load(C1Chart c1chart1) 
		{
			base.Load(c1chart1);

			c1chart1.Legend.Visible = true;
			c1chart1.Legend.Text = "Legend";

			c1chart1.Header.Visible = true;
			c1chart1.Header.Text = "Header";

			c1chart1.Footer.Visible = true;
			c1chart1.Footer.Text = "Footer";

			// Same pattern as Borders: the handler is run manually with cbElement, so _style and
			// the editors start on Header.
			ComboBoxChartElement_SelectedIndexChanged(_controls[0], EventArgs.Empty);
		}

		private void ComboBoxChartElement_SelectedIndexChanged(object sender, EventArgs e)
		{
			ComboBox cb = (ComboBox)sender;
			switch (cb.Text)
			{
				case "Legend":
					_style = c1chart1.Legend.Style;
					break;
				case "Header":
					_style = c1chart1.Header.Style;
					break;
				case "Footer":
					_style = c1chart1.Footer.Style;
					break;
			}

			if (_style != null)
			{
				// Setting the text selects the matching family and fires the font handler. That
				// handler returns early because the names already match.
				if (cbFont.Text != _style.Font.Name)
				{
					cbFont.Text = _style.Font.Name;
				}

				// Only whole sizes 8 to 32 are listed. A font with a fractional or unlisted size
				// leaves nothing selected after the assignment, and the size handler then changes
				// nothing.
				if (cbSize.SelectedItem == null || ((int)cbSize.SelectedItem != _style.Font.Size))
				{
					// For example, a 12-point font selects item 12. A 10.5-point font casts to 10,
					// and the resulting selection makes the size handler rebuild the font at 10
					// points.
					cbSize.SelectedItem = (int)_style.Font.Size;
				}

				// Tests single flags in the style bit mask, so a Bold|Italic font checks both
				// boxes.
				checkBoxBold.Checked = (_style.Font.Style & FontStyle.Bold) > 0;
				checkBoxItalic.Checked = (_style.Font.Style & FontStyle.Italic) > 0;
			}
		}

		private void ComboBoxFont_SelectedIndexChanged(object sender, EventArgs e)
		{
			ComboBox cb = (ComboBox)sender;
			// The name check keeps an element from getting a new Font when its own name is loaded
			// into the combo.
			if (_style != null && _style.Font.Name != cb.Text)
			{
				Font font0 = _style.Font;
				_style.Font = new Font(cb.Text, font0.Size, font0.Style);

			}
		}

		private void ComboBoxSize_SelectedIndexChanged(object sender, EventArgs e)
		{
			ComboBox cb = (ComboBox)sender;
			if (_style != null && cb.SelectedItem != null)
			{
				Font font0 = _style.Font;
				// Keeps the name and style and takes only the size from the list.
				_style.Font = new Font(font0.Name, (int)cb.SelectedItem, font0.Style);
			}
		}

		/// <summary>
		/// Adds or removes one style flag. For example, Bold|Italic with Italic disabled becomes
		/// Bold. The font is replaced only when the flags actually change, so syncing the
		/// checkboxes to a loaded element rebuilds nothing.
		/// </summary>
		private void SetFontStyle(FontStyle fs, bool enable)
		{
			if (_style != null)
			{
				Font current = _style.Font;
				FontStyle styles = current.Style;
				if (enable)
					styles |= fs;
				else
					styles &= ~fs;

				if (styles != current.Style)
				{
					_style.Font = new Font(current.Name, current.Size, styles);
				}
			}
		}

		private void CheckBoxBold_CheckChanged(object sender, EventArgs e)
		{
			CheckBox cb = (CheckBox)sender;
			// Both checkbox handlers forward the new checked state for their single flag to
			// SetFontStyle.
			SetFontStyle(FontStyle.Bold, cb.Checked);
		}

		private void CheckBoxItalic_CheckChanged(object sender, EventArgs e)
		{
			CheckBox cb = (CheckBox)sender;
			SetFontStyle(FontStyle.Italic, cb.Checked);
		}
	}
	#endregion
	
	#region AlphaBlending

	/// <summary>
	/// Summary description for AlphaBlending.
	/// </summary>
	public class AlphaBlending : ChartSample
	{
		/// <summary>
		/// The initial elevation also serves as the initial 3D depth and as the depth for every
		/// chart type except Bar.
		/// </summary>
		private const int initialElevation = 45;
		private const int initialRotation  = 45;
		private Control[] _controls;

		protected override Control[] Controls
		{
			get
			{
				if (_controls == null)
				{
					ComboBox cboxChartType = new ComboBox();
					cboxChartType.Location = new Point(10,0);              
					cboxChartType.Width=70;
					cboxChartType.Name = "cboxChartType";    
					// The items are enum values. Setting Text to "XYPlot" selects the matching
					// item through its display text, before the handler is attached.
					cboxChartType.Items.AddRange(new object[] {Chart2DTypeEnum.XYPlot,
														   Chart2DTypeEnum.Pie,
														   Chart2DTypeEnum.Bar,
														   Chart2DTypeEnum.Area,
														   Chart2DTypeEnum.Radar,
														   Chart2DTypeEnum.Step});
					cboxChartType.Text = "XYPlot";
					cboxChartType.SelectedIndexChanged += new System.EventHandler(this.ComboBox_SelectedIndexChanged);

					CheckBox checkBoxBlend = new CheckBox();
					checkBoxBlend.Location = new Point(cboxChartType.Right + 10, 0);
					checkBoxBlend.Width = 90;
					checkBoxBlend.Text = "Alpha Blend";
					checkBoxBlend.Click += new System.EventHandler(this.CheckBox_Clicked);

					CheckBox checkBoxFillAlpha = new CheckBox();
					checkBoxFillAlpha.Location = new Point(checkBoxBlend.Right + 10, 0);
					checkBoxFillAlpha.Width = 100;
					checkBoxFillAlpha.Text = "FillStyle Alpha";
					// Starts disabled because the first chart type is XYPlot. The chart-type
					// handler turns it off for XYPlot and Step and on for the rest.
					checkBoxFillAlpha.Enabled = false;
					checkBoxFillAlpha.Click += new System.EventHandler(this.CheckBox_Clicked);

					Label labelElevation = new Label();
					labelElevation.Location = new Point(checkBoxFillAlpha.Right + 10, 0);
					labelElevation.Width = 55;
					labelElevation.TextAlign = ContentAlignment.MiddleCenter;
					labelElevation.Text = "Elevation"; 
					NumericUpDown nudElevation = new NumericUpDown();
					nudElevation.Location = new Point(labelElevation.Right, 0);
					nudElevation.Width=40;
					nudElevation.Name = "nudElevation";
					nudElevation.Minimum = -45;
					nudElevation.Maximum = 45;
					nudElevation.Increment = 5;
					// Both start values are set before ValueChanged is attached, so no handler
					// runs for them.
					nudElevation.Value = initialElevation;
					nudElevation.ValueChanged += new System.EventHandler(this.UpDown_ValueChanged);

					Label labelRotation = new Label();
					labelRotation.Location = new Point(nudElevation.Right + 10, 0);
					labelRotation.Width = 50;
					labelRotation.TextAlign = ContentAlignment.MiddleCenter;
					labelRotation.Text = "Rotation"; 
					NumericUpDown nudRotation = new NumericUpDown();
					nudRotation.Location = new Point(labelRotation.Right, 0);
					nudRotation.Width=40;
					nudRotation.Name = "nudRotation";
					nudRotation.Minimum = -45;
					nudRotation.Maximum = 45;
					nudRotation.Increment = 5;
					nudRotation.Value = initialRotation;
					nudRotation.ValueChanged += new System.EventHandler(this.UpDown_ValueChanged);

					_controls = new Control[] { cboxChartType, checkBoxBlend, checkBoxFillAlpha, labelElevation, nudElevation, labelRotation, nudRotation };
				}

				return _controls;
			}
		}
		
		public override void Load(C1Chart c1Chart1)
		{
			base.Load (c1Chart1);			
			// SetChartData resets the chart before adding its series, so every setting below is
			// applied to the freshly reset chart.
			SetChartData(c1Chart1);
			
			// set default view3d angles to make alphablending more obvious
			c1Chart1.ChartArea.PlotArea.View3D.Depth    = initialElevation;
			c1Chart1.ChartArea.PlotArea.View3D.Rotation = initialRotation;
			c1Chart1.ChartArea.PlotArea.View3D.Elevation = initialElevation;

			// set up filled radar chart
			c1Chart1.ChartGroups.Group0.Radar.Filled = true;
			// The Y range 5 to 30 covers all the data values, which lie between 8 and 25.
			c1Chart1.ChartArea.AxisY.Min = 5;
			c1Chart1.ChartArea.AxisY.Max = 30;
		       	                      
			// Loads the background from an image embedded in the executing assembly, looked up by
			// this resource name.
			c1Chart1.BackgroundImage = new Bitmap(System.Reflection.Assembly.GetExecutingAssembly().
				GetManifestResourceStream("images.texture1.jpg"));
			c1Chart1.Style.ImageAlignment = AlignImageEnum.StretchBestFit;

			// different background colors for more obvious alphablending
			Color myColor = Color.FromArgb(96, Color.Violet);
			c1Chart1.Header.Style.BackColor = myColor;
			c1Chart1.Footer.Style.BackColor = myColor;
			c1chart1.Legend.Style.BackColor = myColor;
			c1Chart1.ChartArea.Style.BackColor = myColor;
			c1Chart1.ChartArea.PlotArea.BackColor = Color.FromArgb(64, Color.Blue);

			c1Chart1.Header.Text = "Header\r\n-- An Alpha Blending Sample --";
			c1Chart1.Header.Style.Border.BorderStyle = BorderStyleEnum.Inset;
			c1Chart1.Footer.Text = "Footer\r\n-- An Alpha Blending Sample --";
			c1Chart1.Footer.Style.Border.BorderStyle = BorderStyleEnum.Inset;

			c1Chart1.Legend.Visible = true;
			c1Chart1.Legend.Style.Border.BorderStyle = BorderStyleEnum.Inset;
			c1Chart1.ChartArea.Style.Border.BorderStyle = BorderStyleEnum.Inset;
			c1Chart1.ChartArea.PlotArea.Boxed = true;
		}

		/// <summary>
		/// Clears the chart, then adds four series. All of them share the X values in row 0 (1 to
		/// 5), and series i takes its Y values from row i and its line color from colors[i-1].
		/// </summary>
		public void SetChartData(C1Chart chart) 
		{
			chart.Reset();

			double[][] testData = 
				new double[][]	{ new double[]{1, 2, 3, 4, 5},
									new double[]{20, 22, 19, 24, 25},
									new double[]{16, 19, 15, 22, 18},
									new double[]{10, 16, 17, 15, 23},
									new double[]{8, 12, 10, 12, 15}};

			Color[] colors = new Color[] {Color.Red, Color.Blue, Color.Green, Color.Yellow};

			// pour the data
			ChartDataSeriesCollection dataSeriesCollection = chart.ChartGroups[0].ChartData.SeriesList;
			// Starts at 1 because row 0 of testData holds the shared X values, not a series.
			for (int i = 1; i <= 4; i++)
			{
				ChartDataSeries chartDataSeries = dataSeriesCollection.AddNewSeries();
				chartDataSeries.X.CopyDataIn(testData[0]);
				chartDataSeries.Y.CopyDataIn(testData[i]);
				chartDataSeries.LineStyle.Color = colors[i-1];
			}
		}

		private void ComboBox_SelectedIndexChanged(object sender, EventArgs e)
		{
			ComboBox cb = (ComboBox)sender;
			if (cb.Name == "cboxChartType")
			{
				Chart2DTypeEnum chartType = (Chart2DTypeEnum)cb.SelectedItem;
				c1chart1.ChartGroups.Group0.ChartType = chartType;

				// Depth falls back to 45 and drops to 10 only for Bar. For example, choosing Pie
				// restores depth 45 and enables the FillStyle Alpha box.
				int depth = initialElevation;
				bool enabled = true;
				switch (chartType)
				{
					case Chart2DTypeEnum.Bar:
						depth = 10;
						break;
					case Chart2DTypeEnum.XYPlot:
					case Chart2DTypeEnum.Step:
						enabled = false;
						break;
				}

				c1chart1.ChartArea.PlotArea.View3D.Depth = depth;
				// Index 2 is the FillStyle Alpha checkbox, so changing the order of the control
				// array would break this line.
				_controls[2].Enabled = enabled;
			}
		}

		private void CheckBox_Clicked(object sender, EventArgs e)
		{
			CheckBox cb = (CheckBox)sender;
			ChartDataSeriesCollection dataSeriesCollection = c1chart1.ChartGroups.Group0.ChartData.SeriesList;

			// Both checkboxes share this handler, which tells them apart by their display text.
			if (cb.Text == "Alpha Blend")
			{
				int alpha = (cb.Checked) ? 64 : 255;
				foreach(ChartDataSeries dataSeries in dataSeriesCollection)
				{
					// FromArgb keeps the color's RGB and replaces only the alpha. Red with the box
					// checked becomes ARGB (64, 255, 0, 0), and unchecking restores 255.
					dataSeries.LineStyle.Color = Color.FromArgb(alpha, dataSeries.LineStyle.Color);
				}
			}
				// Change fillstyle alpha
			else if (cb.Text == "FillStyle Alpha")
			{
				// The fill alpha is 128 when checked and fully opaque at 255 otherwise, applied to
				// every series.
				int alpha = (cb.Checked) ? 128 : 255;
				foreach(ChartDataSeries dataSeries in dataSeriesCollection)
				{
					dataSeries.FillStyle.Alpha = (byte)alpha;
				}
			}
		}

		private void UpDown_ValueChanged(object sender, EventArgs e)
		{
			NumericUpDown nud = (NumericUpDown)sender;
			// Both up-downs share this handler, which tells them apart by Name. Their whole-number
			// range of -45 to 45 becomes the angle directly.
			int angle = (int)nud.Value;

			if (nud.Name == "nudElevation")
			{
				c1chart1.ChartArea.PlotArea.View3D.Elevation = angle;
			}
			else if (nud.Name == "nudRotation")
			{
				c1chart1.ChartArea.PlotArea.View3D.Rotation = angle;
			}
		}
	}
	#endregion

	#region Translate
	public class Translate: ChartSample
	{
		private Control[] _controls;
		protected override Control[] Controls
		{
			get
			{
				if (_controls == null)
				{
					Button b = new Button();
					b.Location = new Point(10, 0);
					b.Width = 60;
					b.Height = 20;
					b.FlatStyle = FlatStyle.Flat;
					b.Text = "Reset";
					b.Click += new System.EventHandler(this.ButtonReset_Clicked);

					_controls = new Control[]{b};
				}
				return _controls;
			}
		}

		public override void Load(C1Chart c1chart1)
		{
			base.Load (c1chart1);
			c1chart1.Reset();
			// Makes 20 points with x from 0 to 19 and y drawn uniformly from -1 up to, but not
			// including, 1.
			int LEN = 20;
			double[] x = new double[LEN], y = new double[LEN];
			Random rnd = new Random();
			for (int i = 0; i < LEN; i++)
			{
				x[i] = i;
				y[i] = 2 * (rnd.NextDouble() - 0.5);
			}
			ChartDataSeries cds = c1chart1.ChartGroups[0].ChartData.SeriesList.AddNewSeries();
			cds.LineStyle.Color = Palette.Dark1;
			cds.LineStyle.Thickness = 2;
			cds.SymbolStyle.Color = Palette.Light1;
			cds.SymbolStyle.Shape = SymbolShapeEnum.Box;
			cds.SymbolStyle.OutlineColor = Palette.Dark1;
			cds.X.CopyDataIn(x);
			cds.Y.CopyDataIn(y);
			c1chart1.ChartGroups[0].ChartType = Chart2DTypeEnum.XYPlot;
			// Clears the mouse button of every interaction action, so only Translate, bound below
			// to a plain left drag, responds.
			foreach (C1.Win.C1Chart.Action act in c1chart1.Interaction.Actions)
			{
				act.MouseButton = MouseButtons.None;
			}
			c1chart1.Interaction.Actions["Translate"].MouseButton = MouseButtons.Left;
			c1chart1.Interaction.Actions["Translate"].Modifier = System.Windows.Forms.Keys.None;
			c1chart1.Interaction.Enabled = true;
			// Shows only x from 5 to 15 of the 0 to 19 data, which leaves points off screen to
			// drag into view.
			c1chart1.ChartArea.AxisX.SetMinMax(5, 15);
			c1chart1.ChartArea.AxisY.SetMinMax(-1, 1);
			c1chart1.ChartArea.PlotArea.Boxed = true;
			c1chart1.Header.Text = "Drag left mouse button to scroll the plot";
		}

		public override void Unload(C1Chart c1chart1)
		{
			// Interaction is switched off before the base unload so the drag doesn't remain active
			// for the next sample.
			c1chart1.Interaction.Enabled = false;
			base.Unload (c1chart1);
		}

		private void ButtonReset_Clicked(object sender, EventArgs e)
		{
			// Restores the same axis ranges that Load set, undoing any dragging.
			c1chart1.ChartArea.AxisX.SetMinMax(5, 15);
			c1chart1.ChartArea.AxisY.SetMinMax(-1, 1);
		}
	}
	#endregion

	#region Scale
	public class Scale : ChartSample
	{
		private Control[] _controls;
		protected override Control[] Controls
		{
			get
			{
				if (_controls == null)
				{
					Button b = new Button();
					b.Location = new Point(10, 0);
					b.Width = 60;
					b.Height = 20;
					b.FlatStyle = FlatStyle.Flat;
					b.Text = "Reset";
					b.Click += new System.EventHandler(this.ButtonReset_Clicked);

					_controls = new Control[]{b};
				}
				return _controls;
			}
		}

		public override void Load(C1Chart c1chart1)
		{
			base.Load (c1chart1);
			c1chart1.Reset();
			// Same setup as Translate but with 50 points, x from 0 to 49, so there is more data to
			// zoom across.
			int LEN = 50;
			double[] x = new double[LEN], y = new double[LEN];
			Random rnd = new Random();
			for (int i = 0; i < LEN; i++)
			{
				x[i] = i;
				y[i] = 2 * (rnd.NextDouble() - 0.5);
			}
			ChartDataSeries cds = c1chart1.ChartGroups[0].ChartData.SeriesList.AddNewSeries();
			cds.LineStyle.Color = Palette.Dark2;
			cds.LineStyle.Thickness = 2;
			cds.SymbolStyle.Color = Palette.Light2;
			cds.SymbolStyle.Shape = SymbolShapeEnum.Box;
			cds.SymbolStyle.OutlineColor = Palette.Dark2;
			cds.X.CopyDataIn(x);
			cds.Y.CopyDataIn(y);
			c1chart1.ChartGroups[0].ChartType = Chart2DTypeEnum.XYPlot;
			foreach (C1.Win.C1Chart.Action act in c1chart1.Interaction.Actions)
			{
				act.MouseButton = MouseButtons.None;
			}
			c1chart1.Interaction.Actions["Scale"].MouseButton = MouseButtons.Left;
			c1chart1.Interaction.Actions["Scale"].Modifier = System.Windows.Forms.Keys.None;
			// Restricts scaling to the x axis, so dragging leaves the y range at -1 to 1.
			c1chart1.Interaction.Actions["Scale"].Axis = AxisFlagEnum.X;
			c1chart1.Interaction.Enabled = true;
			// Starts on the window from 15 to 35, and the Reset button returns to it.
			c1chart1.ChartArea.AxisX.SetMinMax(15, 35);
			c1chart1.ChartArea.AxisY.SetMinMax(-1, 1);
			c1chart1.ChartArea.PlotArea.Boxed = true;
			c1chart1.Header.Text = "Drag mouse in vertical direction to scale the plot along x-axis";
		}

		public override void Unload(C1Chart c1chart1)
		{
			// As in Translate, interaction is turned off before the base unload.
			c1chart1.Interaction.Enabled = false;
			base.Unload (c1chart1);
		}

		private void ButtonReset_Clicked(object sender, EventArgs e)
		{
			c1chart1.ChartArea.AxisX.SetMinMax(15, 35);
			c1chart1.ChartArea.AxisY.SetMinMax(-1, 1);
		}
	}
	#endregion
}
