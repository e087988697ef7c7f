using System.Windows.Forms;

namespace PelnoTec
{
    /// <summary>
    /// A folder node of the data tree that remembers whether its subfolders have been read.
    /// </summary>
    class TreeNodeEx : TreeNode
    {
        public bool SubFoldersAdded { get; set; }

        public TreeNodeEx(string text)
            : base(text)
        {
        }
    }
}
