/*
 * Fills topic bar groups on demand. When a group raises the populate event, the handler picks a
 * filler method by the group's caption, and that method adds a fixed set of items. Each item gets
 * a caption, an empty second argument and an image path. No state is kept between calls.
 */
using System;
using C1.Web.Command;

[C1InstructionsAttribute("Click the Private Folders and Forums groups to load their items. Groups can also host arbitrary controls such as the built-in calendar. However, such controls cannot be loaded in the GroupPopulate event, and interaction with the control may cause a full postback.")]
[C1DescriptionAttribute("This example populates the items of a C1WebTopicBar control in code using the GroupPopulate event.")]
public partial class WebForms_C1WebTopicBar_Dynamic : C1WebPage
{

    protected void Page_Load(object sender, EventArgs e)
    {
    }

    /// <summary>
    /// The comparison is exact and case-sensitive, so any group not captioned "Forums", including
    /// any new group, receives the private-folder items.
    /// </summary>
    protected void C1WebTopicBar1_GroupPopulate(object sender, C1WebGroupEventArgs e)
    {
        if (e.Group.Text == "Forums")
            PopulateForums(e.Group);
        else
            PopulatePrivateFolders(e.Group);
    }

    private void PopulatePrivateFolders(C1WebCustomGroup group)
    {
        // Items show in the order they are added here.
        group.Items.Add(new C1WebTopicBarItem("Inbox", "", "~/images/inbox.gif"));
        group.Items.Add(new C1WebTopicBarItem("Sent Items", "", "~/images/sentitems.gif"));
        group.Items.Add(new C1WebTopicBarItem("Deleted Items", "", "~/images/deleteditems.gif"));
        group.Items.Add(new C1WebTopicBarItem("Drafts", "", "~/images/drafts.gif"));
    }

    private void PopulateForums(C1WebCustomGroup group)
    {
        // The "~" prefix resolves the image path from the application root rather than from this
        // page's folder.
        group.Items.Add(new C1WebTopicBarItem("Books", "", "~/images/books.gif"));
        group.Items.Add(new C1WebTopicBarItem("Cars", "", "~/images/cars.gif"));
        group.Items.Add(new C1WebTopicBarItem("Digital Cameras", "", "~/images/cameras.gif"));
        group.Items.Add(new C1WebTopicBarItem("Health Care", "", "~/images/healthcare.gif"));
        group.Items.Add(new C1WebTopicBarItem("Movies", "", "~/images/movies.gif"));
        group.Items.Add(new C1WebTopicBarItem("Music", "", "~/images/music.gif"));
    }
}
