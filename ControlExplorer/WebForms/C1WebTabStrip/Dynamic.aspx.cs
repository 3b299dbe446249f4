/*
 * Fills the tab strip's groups with tabs on demand: when a group raises GroupPopulate, the handler
 * picks a fixed list of tabs by the group's caption and adds each one with an empty second
 * argument and an image path.
 */
using System;
using System.Web.UI;
using C1.Web.Command;

[C1Description("This example populates the items of a C1WebTabStrip control in code using the GroupPopulate event.")]
[C1Instructions("Click the Private Folders and Forums tabs to load their items. Tabs can also host arbitrary controls such as the built-in calendar. However, such controls cannot be loaded in the GroupPopulate event, and interaction with the control may cause a full postback.")]
public partial class WebForms_C1WebTabStrip_Dynamic : C1WebPage
{
	protected void Page_Load(object sender, EventArgs e)
	{

	}

	/// <summary>
	/// Runs when a group asks for its items; the items are added straight into the group that is
	/// passed in, so nothing is returned.
	/// </summary>
	protected void C1WebTabStrip1_GroupPopulate(object sender, C1WebGroupEventArgs e)
	{
		// The caption match is exact and case-sensitive; every other group, including Private
		// Folders, gets the folder tabs.
		if (e.Group.Text == "Forums")
			PopulateForums(e.Group);
		else
			PopulatePrivateFolders(e.Group);
	}

	private void PopulatePrivateFolders(C1WebCustomGroup group)
	{
		// Tabs appear in the order they are added, from Inbox to Drafts.
		group.Items.Add(new C1WebTabStripItem("Inbox", "", "~/images/inbox.gif"));
		group.Items.Add(new C1WebTabStripItem("Sent Items", "", "~/images/sentitems.gif"));
		group.Items.Add(new C1WebTabStripItem("Deleted Items", "", "~/images/deleteditems.gif"));
		group.Items.Add(new C1WebTabStripItem("Drafts", "", "~/images/drafts.gif"));
	}

	private void PopulateForums(C1WebCustomGroup group)
	{
		group.Items.Add(new C1WebTabStripItem("Books", "", "~/images/books.gif"));
		group.Items.Add(new C1WebTabStripItem("Cars", "", "~/images/cars.gif"));
		group.Items.Add(new C1WebTabStripItem("Digital Cameras", "", "~/images/cameras.gif"));
		group.Items.Add(new C1WebTabStripItem("Health Care", "", "~/images/healthcare.gif"));
		group.Items.Add(new C1WebTabStripItem("Movies", "", "~/images/movies.gif"));
		group.Items.Add(new C1WebTabStripItem("Music", "", "~/images/music.gif"));
	}
}
