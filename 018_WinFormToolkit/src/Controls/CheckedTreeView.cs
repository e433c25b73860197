/*
 * Tree view whose check boxes follow a parent-child rule. When the user checks or unchecks a node,
 * the same state is set on its whole subtree, and then each ancestor is recalculated so it is
 * checked only when all of its children are. Those cascaded changes are made in code and raise
 * AfterCheck with an Unknown action. The override skips Unknown actions, so the cascaded changes
 * do not start a second cascade.
 */
using System.Windows.Forms;

namespace WinFormToolkit.Controls
{
    public class CheckedTreeView : TreeView
    {
        /// <summary>
        /// Returns true for a node without children, because the loop never runs. For example, if
        /// one child is checked and another is not, the parent is false; once the user checks the
        /// second child, the parent becomes true.
        /// </summary>
        public bool HasAllChildChecked(TreeNode Node)
        {
            foreach (TreeNode item in Node.Nodes)
            {
                if (!item.Checked)
                {
                    return false;
                }
            }

            return true;
        }

        protected override void OnAfterCheck(TreeViewEventArgs e)
        {
            base.OnAfterCheck(e);

            if (e.Action != TreeViewAction.Unknown)
            {
                if (e.Node.Nodes.Count > 0)
                {
                    CheckAllChildNodes(e.Node, e.Node.Checked);
                }

                for (TreeNode parent = e.Node.Parent; parent != null; parent = parent.Parent)
                {
                    // A parent is checked only when every child is. This set fires as Unknown, so
                    // each ancestor is recalculated here in turn.
                    parent.Checked = HasAllChildChecked(parent);
                }
            }
        }

        private void CheckAllChildNodes(TreeNode Node, bool Checked)
        {
            foreach (TreeNode item in Node.Nodes)
            {
                item.Checked = Checked;

                if (item.Nodes.Count > 0)
                {
                    CheckAllChildNodes(item, Checked);
                }
            }
        }
    }
}
