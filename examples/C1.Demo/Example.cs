// Example of the C1.Demo library: a demo form whose two variations are listed and run through
// Variation, an ActionListDropDown that edits the form's label, CategorySales and StockData as
// the grid's data. It shows the form, prints what happens and closes.
using System;
using System.Collections;
using System.ComponentModel;
using System.Reflection;
using System.Windows.Forms;
using C1.Demo;

[Instructions("Choose a variation to show its data in the grid.")]
class SalesDemo : C1DemoForm
{
	public Label Title = new Label();
	public DataGridView Grid = new DataGridView();

	public SalesDemo()
	{
		Text = "Sales";
		Grid.Dock = DockStyle.Fill;
		// Without the blank new-row placeholder, the row count printed in Main holds only data
		// rows.
		Grid.AllowUserToAddRows = false;
		Title.Dock = DockStyle.Top;
		// Title is added after Grid, so it docks first and takes the top strip, leaving Grid to
		// fill the rest; swapping these two adds would let Grid cover Title.
		Controls.Add(Grid);
		Controls.Add(Title);
	}

	[DisplayName("Total sales")]
	[Description("The sales of each category.")]
	public void TotalSales()
	{
		Title.Text = "Total sales by category";
		Grid.DataSource = new CategorySales();
		Grid.DataMember = "Table7";
	}

	[DisplayName("Stock data")]
	[Instructions("Compare the months of each year.")]
	public void Stocks()
	{
		Title.Text = "Stock data";
		Grid.DataSource = new StockData();
		Grid.DataMember = "Table1";
	}
}

static class Program
{
	[STAThread]
	static void Main()
	{
		SalesDemo form = new SalesDemo();
		// This runs once the form is first shown, inside the message loop that Application.Run
		// starts below.
		form.Shown += delegate
		{
			// DeclaredOnly limits the list to TotalSales and Stocks and skips inherited members;
			// GetMethods does not guarantee their order.
			MethodInfo[] methods = typeof(SalesDemo).GetMethods(BindingFlags.Public | BindingFlags.Instance | BindingFlags.DeclaredOnly);
			foreach (MethodInfo m in methods)
			{
				Variation v = new Variation(m);
				v.Invoke(form);
				Console.WriteLine("{0} ({1}): {2} Instructions: {3} Grid: {4} rows, {5} columns",
					v.DisplayName, v.Name, v.Description, v.InheritInstructions(form), form.Grid.Rows.Count, form.Grid.Columns.Count);
			}

			ArrayList properties = new ArrayList();
			properties.Add(new Association(form.Title, "AutoSize"));
			properties.Add(new Association(form.Title, "BorderStyle"));
			ActionListDropDown menu = new ActionListDropDown(null, properties, new string[0]);
			// The casts after Show assume the first item is a check box and the third a combo box;
			// any other layout throws InvalidCastException.
			menu.Show(form, 0, 0);
			((ToolStripCheckBox)menu.Items[0]).Checked = true;
			((ToolStripComboBox)menu.Items[2]).SelectedIndex = 1;
			Console.WriteLine("After the drop-down: AutoSize {0}, BorderStyle {1}", form.Title.AutoSize, form.Title.BorderStyle);
			menu.Close();
			// Closing the main form ends Application.Run, so the program exits.
			form.Close();
		};
		Application.Run(form);
	}
}
