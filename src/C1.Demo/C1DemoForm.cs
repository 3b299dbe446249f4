using System.ComponentModel;
using System.ComponentModel.Design;
using System.Windows.Forms;

namespace C1.Demo
{
	/// <summary>
	/// Base form of the desktop demos. Its Instructions attribute gives the instructions that
	/// variations without their own inherit.
	/// </summary>
	[Designer(typeof(C1DemoFormDesigner), typeof(IRootDesigner))]
	public class C1DemoForm : Form
	{
		public string DemoInstructions
		{
			get { return new Variation(GetType()).Instructions; }
		}
	}
}
