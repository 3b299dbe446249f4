/*
 * Adds Properties and Wizard buttons that call the chart's ShowProperties and ShowWizard. Load
 * only calls the base, so the chart content is left as it was.
 */
using System;
using C1.Win.C1Chart;
using System.Windows.Forms;

namespace SampleCenter
{
	public class Dialog : ChartSample
	{
		#region Controls

		Control[] _controls;

		protected override Control[] Controls
		{
			get
			{
				// The buttons are built once and cached, so every call returns the same array and
				// the click handlers are attached only once.
				if(_controls == null)
				{
					Button btProp= new Button();
					btProp.Location = new System.Drawing.Point(10,0);
					btProp.Width		= 80;	
					btProp.Height		= 21;
					btProp.FlatStyle	= FlatStyle.Flat;
					btProp.Text			= "Properties";
					btProp.Click		+= new EventHandler(this.ButtonProperties_Click);				

					Button btWizard= new Button();
					// Places the second button 20 pixels to the right of the first, at x = 10 + 80
					// + 20 = 110.
					btWizard.Location	= new System.Drawing.Point(btProp.Right + 20,0);
					btWizard.Width		= 80;	
					btWizard.Height		= 21;
					btWizard.FlatStyle	= FlatStyle.Flat;
					btWizard.Text		= "Wizard";
					btWizard.Click		+= new EventHandler(ButtonWizard_Click);				

					_controls			= new Control[]{ btProp, btWizard };
				}
				return _controls;
			}
		}
		#endregion
		#region Sample implementation

		public override void Load(C1Chart c1chart1)
		{
			base.Load(c1chart1);
		}
		#endregion

		#region Event Handlers
		void ButtonProperties_Click(object sender, EventArgs e)
		{
			c1chart1.ShowProperties();
		}

		void ButtonWizard_Click(object sender, EventArgs e)
		{
			c1chart1.ShowWizard();
		}
		#endregion

	}
}
