// Stand-in for the shell tree/list control library: a small replacement on TreeView/ListView over the real file system, written from this program's calls.
// This file: the folder tree. Roots are the user's home folder and the file-system root; folders load when expanded.
using System;
using System.ComponentModel;
using System.Drawing;
using System.IO;
using System.Windows.Forms;

namespace Jam.Shell
{
    public class ShellTreeView : TreeView, ISupportInitialize
    {
        private ShellControlConnector connector;
        private string rootFolder = "";
        private bool selecting;

        public ShellTreeView()
        {
            HideSelection = false;
            MakeRoots();
        }

        public ShellControlConnector ShellControlConnector
        {
            get { return connector; }
            set
            {
                connector = value;
                if (connector == null) return;
                connector.Tree = this;
                if (SelectedPath != "") connector.Navigate(SelectedPath);
            }
        }

        // The selected folder's full path, or "". Setting a folder that does not exist is ignored.
        public string SelectedPath
        {
            get { return SelectedNode?.Tag as string ?? ""; }
            set
            {
                if (string.IsNullOrEmpty(value) || !Directory.Exists(value)) return;
                TreeNode node = FindNode(Path.GetFullPath(value));
                if (node != null && node != SelectedNode)
                {
                    selecting = true;
                    SelectedNode = node;
                    selecting = false;
                    connector?.Navigate(SelectedPath);
                }
            }
        }

        // A folder to root the tree at in place of the home folder and the file-system root ("" for those).
        public string RootedAtFileSystemFolder
        {
            get { return rootFolder; }
            set { rootFolder = value ?? ""; MakeRoots(); }
        }

        public ShellFolder SpecialFolder
        {
            get { return ShellFolder.Desktop; }
            set { SelectedPath = ShellControlConnector.PathOf(value); }
        }

        public bool ShowHidden { get; set; }
        public ShellFolder RootedAt { get; set; }
        public bool ShowErrorMessages { get; set; }
        public bool ShowNetHood { get; set; }
        public bool ShowRecycleBin { get; set; }
        public Color ShowColorCompressed { get; set; }
        public Color ShowColorEncrypted { get; set; }
        public int ChangeDelay { get; set; }

        public void BeginInit() { }
        public void EndInit() { }

        private void MakeRoots()
        {
            Nodes.Clear();
            if (rootFolder != "" && Directory.Exists(rootFolder))
            {
                Nodes.Add(MakeNode(Path.GetFullPath(rootFolder)));
                return;
            }
            string home = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile);
            if (Directory.Exists(home)) Nodes.Add(MakeNode(home));
            Nodes.Add(MakeNode(Path.GetPathRoot(Directory.Exists(home) ? home : Environment.CurrentDirectory)));
        }

        private static TreeNode MakeNode(string path)
        {
            string name = Path.GetFileName(path.TrimEnd(Path.DirectorySeparatorChar));
            var node = new TreeNode(name == "" ? path : name) { Tag = path };
            node.Nodes.Add("");
            return node;
        }

        // Loads a node's subfolders the first time it opens.
        private void Fill(TreeNode node)
        {
            if (node.Nodes.Count != 1 || node.Nodes[0].Tag != null) return;
            node.Nodes.Clear();
            foreach (FileSystemInfo folder in ShellListView.Entries((string)node.Tag, true, ShowHidden, ""))
                node.Nodes.Add(MakeNode(folder.FullName));
        }

        protected override void OnBeforeExpand(TreeViewCancelEventArgs e)
        {
            Fill(e.Node);
            base.OnBeforeExpand(e);
        }

        protected override void OnAfterSelect(TreeViewEventArgs e)
        {
            base.OnAfterSelect(e);
            if (!selecting) connector?.Navigate(SelectedPath);
        }

        // Finds (loading on the way) the deepest node on the way to a folder, starting at the root that holds it.
        private TreeNode FindNode(string path)
        {
            TreeNode best = null;
            foreach (TreeNode root in Nodes)
            {
                string rootPath = (string)root.Tag;
                if (IsUnder(path, rootPath) && (best == null || rootPath.Length > ((string)best.Tag).Length)) best = root;
            }
            TreeNode node = best;
            while (node != null && !SamePath((string)node.Tag, path))
            {
                Fill(node);
                TreeNode next = null;
                foreach (TreeNode child in node.Nodes)
                    if (IsUnder(path, (string)child.Tag)) next = child;
                if (next == null) break;
                node.Expand();
                node = next;
            }
            return node;
        }

        private static bool SamePath(string a, string b)
        {
            return string.Equals(a.TrimEnd(Path.DirectorySeparatorChar), b.TrimEnd(Path.DirectorySeparatorChar), StringComparison.Ordinal);
        }

        private static bool IsUnder(string path, string folder)
        {
            string f = folder.TrimEnd(Path.DirectorySeparatorChar) + Path.DirectorySeparatorChar;
            return SamePath(path, folder) || path.StartsWith(f, StringComparison.Ordinal);
        }
    }
}
