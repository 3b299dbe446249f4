namespace PritaDex
{
    using System;
    using System.Collections;
    using System.Windows.Forms;

    public class TreeNodeSorter : IComparer
    {
        public int Compare(object x, object y)
        {
            TreeNode node = x as TreeNode;
            TreeNode node2 = y as TreeNode;
            if (node.ImageKey == "variation")
            {
                // Variation nodes compare by their current position, so sorting keeps their
                // original order; the check runs only on x, and a non-node argument fails here.
                if (node.Index < node2.Index)
                {
                    return -1;
                }
                if (node.Index <= node2.Index)
                {
                    return 0;
                }
                return 1;
            }
            return string.Compare(node.Text, node2.Text);
        }
    }
}
