/*
 * Comparer for sorting tree nodes. Nodes whose image key is "variation" keep their current order
 * by index, and all other nodes sort by text.
 */
namespace PritaDex
{
    using System;
    using System.Collections;
    using System.Windows.Forms;

    public class TreeNodeSorter : IComparer
    {
        public int Compare(object x, object y)
        {
            TreeNode nodeX = x as TreeNode;
            TreeNode nodeY = y as TreeNode;
            // Only the first node's image key is checked. For example, indices 3 and 1 return 1,
            // and equal indices return 0.
            if (nodeX.ImageKey == "variation")
            {
                if (nodeX.Index < nodeY.Index)
                {
                    return -1;
                }
                if (nodeX.Index <= nodeY.Index)
                {
                    return 0;
                }
                return 1;
            }
            // string.Compare compares with the current culture and is case-sensitive.
            return string.Compare(nodeX.Text, nodeY.Text);
        }
    }
}
