using System;
using System.Web.UI;
using C1.Web.Command;

[C1Description("This example displays a single C1WebGrid control within the boundaries of each tab page. Clicking a tab sets filter criteria on the underlying data source.")]
[C1Instructions("At design time, each tab was created with an empty C1WebContentItem. At run time, the page handles the TabChanged event to reassign the grid to the selected tab.")]
public partial class WebForms_C1WebTabStrip_SharedContent : C1WebPage
{
	protected void Page_Load(object sender, EventArgs e)
	{
		// Postbacks skip this, leaving tab changes to TabChanged.
		if (!IsPostBack)
			// Default to a server side evaluation, similar to what happens when a tab raises the TabChanged event.
			ChangeTabGroup(C1WebTabStrip1.Groups[0]);
	}

	protected void C1WebTabStrip1_TabChanged(object sender, C1WebGroupEventArgs e)
	{
		ChangeTabGroup(e.Group);
	}

	private void ChangeTabGroup(C1WebCustomGroup group)
	{
		// Set the datasource filter to only return the current category.
		string filter = String.Format("CategoryID = {0}", group.Index + 1);
		// Tab order must follow category IDs: the third tab has Index 2 and gives "CategoryID =
		// 3".
		SqlDataSource1.FilterExpression = filter;

		// Do not create a new item to hold the grid. Instead, use the existing content item within the group.
		C1WebContentItem item = group.Items[0] as C1WebContentItem;
		// Each group's first item must be a C1WebContentItem, or the cast yields null; adding the
		// single grid here moves it out of the previously selected tab.
		item.Add(C1WebGrid1);
	}
}
