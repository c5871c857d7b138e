// Stand-in for the shell tree/list control library: a small replacement on TreeView/ListView over the real file system, written from this program's calls.
// This file: the file list. Each item's Text is the entry's name (full path: Path.Combine(list.Path, item.Text)); its Tag is the full path.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.IO;
using System.Windows.Forms;

namespace Jam.Shell
{
    public class ShellListView : ListView, ISupportInitialize
    {
        private ShellControlConnector connector;
        private string path = "";
        private bool showFolders = true;
        private bool showHidden;
        private string filter = "";

        public ShellListView()
        {
            View = View.Details;
            Columns.Add("Name", 250);
            Columns.Add("Size", 80, HorizontalAlignment.Right);
            Columns.Add("Modified", 130);
        }

        public ShellControlConnector ShellControlConnector
        {
            get { return connector; }
            set
            {
                connector = value;
                if (connector == null) return;
                connector.List = this;
                if (connector.CurrentPath != null) Path = connector.CurrentPath;
            }
        }

        // The folder shown. Setting a folder that does not exist is ignored.
        public string Path
        {
            get { return path; }
            set
            {
                if (string.IsNullOrEmpty(value) || !Directory.Exists(value)) return;
                path = System.IO.Path.GetFullPath(value);
                RefreshItems();
            }
        }

        public bool ShowFolders
        {
            get { return showFolders; }
            set { showFolders = value; RefreshItems(); }
        }

        public bool ShowHidden
        {
            get { return showHidden; }
            set { showHidden = value; RefreshItems(); }
        }

        // File name patterns separated by ';' (e.g. "*.mp3;*.m4a"); "" shows all files.
        public string Filter
        {
            get { return filter; }
            set { filter = value ?? ""; RefreshItems(); }
        }

        public ShellFolder SpecialFolder
        {
            get { return ShellFolder.Desktop; }
            set { Path = ShellControlConnector.PathOf(value); }
        }

        public bool AutomaticRefresh { get; set; }
        public int AutoSizeColumn { get; set; }
        public bool IsDropTarget { get; set; }
        public bool ShowNetHood { get; set; }
        public bool ShowRecycleBin { get; set; }
        public Color ShowColorCompressed { get; set; }
        public Color ShowColorEncrypted { get; set; }
        public Color ThumbnailBorderColor { get; set; }
        public Size ThumbnailSize { get; set; }
        public bool UseSystemFont { get; set; }

        public void BeginInit() { }
        public void EndInit() { }

        // Reloads the entries of Path: its subfolders (when ShowFolders), then its files.
        public void RefreshItems()
        {
            if (path == "") return;
            var items = new List<ListViewItem>();
            var entries = showFolders ? Entries(path, true, showHidden, "") : new List<FileSystemInfo>();
            entries.AddRange(Entries(path, false, showHidden, filter));
            foreach (FileSystemInfo entry in entries)
            {
                var item = new ListViewItem(entry.Name) { Tag = entry.FullName };
                item.SubItems.Add(entry is FileInfo ? ((FileInfo)entry).Length.ToString("N0") : "");
                item.SubItems.Add(entry.LastWriteTime.ToString("g"));
                items.Add(item);
            }
            BeginUpdate();
            Items.Clear();
            Items.AddRange(items.ToArray());
            EndUpdate();
        }

        // A folder's subfolders or files (those that match a ';'-separated filter), sorted by name; a folder that cannot be read gives none.
        internal static List<FileSystemInfo> Entries(string folder, bool folders, bool showHidden, string filter)
        {
            var result = new List<FileSystemInfo>();
            var seen = new HashSet<string>();
            try
            {
                var dir = new DirectoryInfo(folder);
                foreach (string pattern in (filter == "" ? "*" : filter).Split(';'))
                    foreach (FileSystemInfo entry in folders ? (FileSystemInfo[])dir.GetDirectories() : dir.GetFiles(pattern.Trim()))
                        if ((showHidden || !(entry.Name.StartsWith(".") || (entry.Attributes & FileAttributes.Hidden) != 0)) && seen.Add(entry.Name))
                            result.Add(entry);
            }
            catch (Exception e) when (e is IOException || e is UnauthorizedAccessException)
            {
            }
            result.Sort((a, b) => string.Compare(a.Name, b.Name, StringComparison.OrdinalIgnoreCase));
            return result;
        }

        // Double-clicking (activating) a folder opens it.
        protected override void OnItemActivate(EventArgs e)
        {
            base.OnItemActivate(e);
            string folder = SelectedItems.Count > 0 ? SelectedItems[0].Tag as string : null;
            if (folder == null || !Directory.Exists(folder)) return;
            if (connector != null) connector.Navigate(folder);
            else Path = folder;
        }
    }
}
