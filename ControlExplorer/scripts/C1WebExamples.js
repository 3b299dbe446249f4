// Client functions the site's markup calls.

// A link of the contents names the demo it opens: show that name in the window's title.
function SetTitle(link, title) {
    top.document.title = title;
}
