/*
 * Tests for the demo library check three things: Variation reading attributes from a method of a
 * C1DemoForm subclass and invoking it, ActionListDropDown pushing edits from its tool strip items
 * into a Label's properties, and CategorySales and StockData exposing the tables of their data set
 * as data members. The nested Demo form gives each method a different mix of attributes, so each
 * Variation case has its own method.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.Data;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using C1.Demo;
using Xunit;

// The Windows Forms tests share one message loop thread under Mono.
[assembly: CollectionBehavior(DisableTestParallelization = true)]

public class LibraryTests
{
	/// <summary>
	/// The class-level Instructions attribute is the text a variation is expected to inherit when
	/// its method has no Instructions of its own.
	/// </summary>
	[Instructions("Demo instructions.")]
	class Demo : C1DemoForm
	{
		/// <summary>
		/// Ran records which method Invoke reached, so the test can see that the call landed on
		/// this instance.
		/// </summary>
		public string Ran;

		[DisplayName("First one")]
		[Description("Shows the first.")]
		public void First() { Ran = "First"; }

		[Instructions("")]
		public void Second() { Ran = "Second"; }

		/// <summary>
		/// Third has no attributes, so its DisplayName is expected to fall back to the method name.
		/// </summary>
		public void Third() { }

		[Instructions("Click it.")]
		public void OnlyInstructions() { }
	}

	/// <summary>
	/// Builds a Variation from the public method of Demo with the given name.
	/// </summary>
	static Variation Of(string method)
	{
		return new Variation(typeof(Demo).GetMethod(method));
	}

	[Fact]
	public void VariationReadsAttributesInheritsInstructionsAndInvokes()
	{
		Demo demo = new Demo();
		Variation first = Of("First");
		Assert.Equal(new[] { "First one", "Shows the first." }, new[] { first.DisplayName, first.Description });
		// First has no Instructions attribute, so the class-level text is expected.
		Assert.Equal("Demo instructions.", first.InheritInstructions(demo));
		// An empty Instructions attribute still stops the demo's from being inherited.
		Assert.Equal("", Of("Second").InheritInstructions(demo));
		Assert.Equal("Third", Of("Third").DisplayName);

		Of("Second").Invoke(demo);
		Assert.Equal("Second", demo.Ran);
	}

	[Fact]
	public void InstructionsAreNotTakenForTheDescription()
	{
		// OnlyInstructions has Instructions but no Description, so the description must come back
		// empty rather than holding the instructions text.
		Variation v = Of("OnlyInstructions");
		Assert.Equal("", v.Description);
		Assert.Equal("Click it.", v.Instructions);
	}

	[Fact]
	public void ActionListDropDownChangesReachTheComponent()
	{
		Label label = new Label();
		ArrayList properties = new ArrayList();
		properties.Add(new Association(label, "AutoSize"));
		properties.Add("separator");
		properties.Add(new Association(label, "BorderStyle"));
		properties.Add(new Association(label, "TabIndex"));
		// The test expects the check box at item 0, the combo box at item 3 and the text box at
		// item 5, with the string entry placed between the first and second associations.
		ActionListDropDown menu = new ActionListDropDown(null, properties, new string[0]);

		((ToolStripCheckBox)menu.Items[0]).Checked = true;
		Assert.True(label.AutoSize);

		// The combo box hands on the enum's raw value.
		((ToolStripComboBox)menu.Items[3]).SelectedIndex = 2;
		// Index 2 maps to BorderStyle value 2, which is Fixed3D (None is 0, FixedSingle is 1).
		Assert.Equal(BorderStyle.Fixed3D, label.BorderStyle);

		// The text box hands on its text when it loses the focus.
		ToolStripTextBox text = (ToolStripTextBox)menu.Items[5];
		text.Text = "7";
		// OnLostFocus is protected, so reflection raises it on the inner TextBox to make the
		// commit happen without a real focus change.
		typeof(Control).GetMethod("OnLostFocus", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(text.TextBox, new object[] { EventArgs.Empty });
		Assert.Equal(7, label.TabIndex);
	}

	[Fact]
	public void CategorySalesAndStockDataHoldTheirDocumentsAsDataMembers()
	{
		CategorySales sales = new CategorySales();
		Assert.Equal(7, ((DataSet)sales.DataSource).Tables.Count);
		// The members keep the order of LoadXml: Table7 is TotalSalesByCategory.
		sales.DataMember = "Table7";
		// TotalSalesByCategory is expected to hold four rows, the first in group Melons, with only
		// the two columns Group and Amount1.
		Assert.Equal(4, sales.Count);
		Assert.Equal("Melons", ((DataRowView)sales[0])["Group"]);
		Assert.Equal(new[] { "Group", "Amount1" }, ((DataView)sales.List).Table.Columns.Cast<DataColumn>().Select(c => c.ColumnName));

		StockData stock = new StockData();
		stock.DataMember = "Table1";
		Assert.Equal("ABC Inc", ((DataRowView)stock[0])["Company"]);
	}
}
