using System;
using System.Windows.Forms;
using C1.Win.C1Chart;

namespace SampleCenter
{
	/// <summary>
	/// Base of every chart sample. The main window takes a sample's controls for its strip, then
	/// loads the sample into the one chart that all samples share, and unloads it before the next.
	/// </summary>
	public class ChartSample
	{
		/// <summary>
		/// The chart the sample works on; set before its controls are first built, since some of
		/// their handlers run as they are built.
		/// </summary>
		protected C1Chart c1chart1;

		/// <summary>
		/// The sample's own controls for the strip above the chart; none by default.
		/// </summary>
		protected virtual Control[] Controls
		{
			get { return new Control[0]; }
		}

		/// <summary>
		/// The controls to show for this sample on the chart. The main window calls this before
		/// Load, because Load reads the controls to apply their state.
		/// </summary>
		public Control[] GetControls(C1Chart chart)
		{
			c1chart1 = chart;
			return Controls;
		}

		public virtual void Load(C1Chart chart)
		{
			c1chart1 = chart;
		}

		public virtual void Unload(C1Chart chart)
		{
		}

		/// <summary>
		/// Adds every value of an enum to the combo box, as the boxed values themselves.
		/// </summary>
		protected static void FillComboBox(ComboBox comboBox, Type enumType)
		{
			foreach (object value in Enum.GetValues(enumType))
				comboBox.Items.Add(value);
		}

		public override string ToString()
		{
			return GetType().Name;
		}
	}
}
