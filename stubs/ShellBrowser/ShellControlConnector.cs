// Stand-in for the shell tree/list control library: a small replacement on TreeView/ListView over the real file system, written from this program's calls.
// This file: the connector that joins a folder tree, a file list and a history tool strip, and the special folders.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.IO;
using System.Windows.Forms;

namespace Jam.Shell
{
    public enum ShellFolder
    {
        Desktop
    }

    public class ShellControlConnector : Component
    {
        private readonly List<string> history = new List<string>();
        private int index = -1;

        public bool Enabled { get; set; } = true;
        public string CurrentPath { get; private set; }
        public bool CanGoBack { get { return index > 0; } }
        public bool CanGoForward { get { return index < history.Count - 1; } }
        public event EventHandler HistoryChanged;

        internal ShellTreeView Tree { get; set; }
        internal ShellListView List { get; set; }

        // Opens a folder in the joined tree and list, and records it in the history.
        internal void Navigate(string path)
        {
            if (!Enabled || string.IsNullOrEmpty(path) || path == CurrentPath) return;
            history.RemoveRange(index + 1, history.Count - index - 1);
            history.Add(path);
            index = history.Count - 1;
            Show(path);
        }

        public void GoBack()
        {
            if (CanGoBack) Show(history[--index]);
        }

        public void GoForward()
        {
            if (CanGoForward) Show(history[++index]);
        }

        private void Show(string path)
        {
            CurrentPath = path;
            if (List != null) List.Path = path;
            if (Tree != null) Tree.SelectedPath = path;
            HistoryChanged?.Invoke(this, EventArgs.Empty);
        }

        internal static string PathOf(ShellFolder folder)
        {
            string desktop = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory);
            return Directory.Exists(desktop) ? desktop : Environment.GetFolderPath(Environment.SpecialFolder.UserProfile);
        }
    }

    // A tool strip whose back and forward buttons walk the connector's history. The designer adds the buttons to Items.
    public class ShellHistoryToolStrip : ToolStrip, ISupportInitialize
    {
        private ShellControlConnector connector;

        public ShellHistoryToolStrip()
        {
            HistoryBackButton.Click += (s, e) => connector?.GoBack();
            HistoryForwardButton.Click += (s, e) => connector?.GoForward();
        }

        public ToolStripButton HistoryBackButton { get; } = new ToolStripButton("Back") { Enabled = false };
        public ToolStripButton HistoryForwardButton { get; } = new ToolStripButton("Forward") { Enabled = false };

        public ShellControlConnector ShellControlConnector
        {
            get { return connector; }
            set
            {
                if (connector != null) connector.HistoryChanged -= OnHistoryChanged;
                connector = value;
                if (connector != null) connector.HistoryChanged += OnHistoryChanged;
                OnHistoryChanged(this, EventArgs.Empty);
            }
        }

        private void OnHistoryChanged(object sender, EventArgs e)
        {
            HistoryBackButton.Enabled = connector != null && connector.CanGoBack;
            HistoryForwardButton.Enabled = connector != null && connector.CanGoForward;
        }

        public void BeginInit() { }
        public void EndInit() { }
    }
}
