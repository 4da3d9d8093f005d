// Stand-in for Outlook's Explorer, Selection, View and conversation types (Microsoft.Office.Interop.Outlook): the current folder and the 1-based selection.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Windows.Forms;
using Microsoft.Office.Core;

namespace Microsoft.Office.Interop.Outlook
{
    public delegate void ExplorerEvents_10_ActivateEventHandler();
    public delegate void ExplorerEvents_10_DeactivateEventHandler();
    public delegate void ExplorerEvents_10_SelectionChangeEventHandler();

    /// <summary>The explorer's events; Activate is reached through this interface, as the explorer also has an Activate method.</summary>
    public interface ExplorerEvents_10_Event
    {
        event ExplorerEvents_10_ActivateEventHandler Activate;
        event ExplorerEvents_10_DeactivateEventHandler Deactivate;
        event ExplorerEvents_10_SelectionChangeEventHandler SelectionChange;
    }

    /// <summary>Shows one folder of the store in a plain window and keeps the items selected in it.</summary>
    public class Explorer : ExplorerEvents_10_Event
    {
        private readonly List<object> selected = new List<object>();
        private readonly Stack<MAPIFolder> back = new Stack<MAPIFolder>();
        private readonly Stack<MAPIFolder> forward = new Stack<MAPIFolder>();
        private MAPIFolder currentFolder;
        private ExplorerWindow window;
        private bool active;
        private ExplorerEvents_10_ActivateEventHandler activate;

        internal Explorer(Application application, MAPIFolder folder)
        {
            Application = application;
            currentFolder = folder;
            CommandBars = new CommandBars(new Dictionary<string, Action> { { "NavBack", () => Navigate(back, forward) }, { "NavForward", () => Navigate(forward, back) } });
        }

        event ExplorerEvents_10_ActivateEventHandler ExplorerEvents_10_Event.Activate
        {
            add { activate += value; }
            remove { activate -= value; }
        }

        public event ExplorerEvents_10_DeactivateEventHandler Deactivate;

        public event ExplorerEvents_10_SelectionChangeEventHandler SelectionChange;

        public Application Application { get; private set; }

        /// <summary>Switching folders empties the selection; the folder left is kept for NavBack.</summary>
        public MAPIFolder CurrentFolder
        {
            get { return currentFolder; }
            set
            {
                if (value == null) throw new ArgumentNullException("value");
                back.Push(currentFolder);
                forward.Clear();
                Show(value);
            }
        }

        /// <summary>The built-in commands: NavBack and NavForward go through the folders visited.</summary>
        public CommandBars CommandBars { get; private set; }

        /// <summary>A snapshot of the selected items, 1-based.</summary>
        public Selection Selection
        {
            get { return new Selection(new List<object>(selected)); }
        }

        /// <summary>The explorer's window (created on first use, shown by Display or Activate).</summary>
        public Form Window
        {
            get
            {
                if (window == null || window.IsDisposed) window = new ExplorerWindow(this);
                return window;
            }
        }

        public void AddToSelection(object Item)
        {
            if (!currentFolder.Items.Contains(Item)) throw new ArgumentException("The item is not in the current folder.", "Item");
            if (selected.Contains(Item)) return;
            selected.Add(Item);
            if (window != null) window.ShowSelection();
            OnSelectionChange();
        }

        public void ClearSelection()
        {
            if (selected.Count == 0) return;
            selected.Clear();
            if (window != null) window.ShowSelection();
            OnSelectionChange();
        }

        /// <summary>Shows the window; the explorer becomes the active window.</summary>
        public void Display()
        {
            Activate();
        }

        /// <summary>Minimizing the window deactivates the explorer; restoring or maximizing it activates it.</summary>
        public OlWindowState WindowState
        {
            get { return Window.WindowState == FormWindowState.Minimized ? OlWindowState.olMinimized : Window.WindowState == FormWindowState.Maximized ? OlWindowState.olMaximized : OlWindowState.olNormalWindow; }
            set
            {
                Window.WindowState = value == OlWindowState.olMinimized ? FormWindowState.Minimized : value == OlWindowState.olMaximized ? FormWindowState.Maximized : FormWindowState.Normal;
                if (value == OlWindowState.olMinimized) OnDeactivate();
                else Activate();
            }
        }

        /// <summary>Brings the window to the front; the explorer becomes the active window.</summary>
        public void Activate()
        {
            if (!Window.Visible) Window.Show();
            Window.Activate();
            OnActivate();
        }

        private void Navigate(Stack<MAPIFolder> from, Stack<MAPIFolder> to)
        {
            if (from.Count == 0) return;
            to.Push(currentFolder);
            Show(from.Pop());
        }

        private void Show(MAPIFolder folder)
        {
            currentFolder = folder;
            selected.Clear();
            if (window != null) window.Reload();
            OnSelectionChange();
        }

        internal void OnActivate()
        {
            if (active) return;
            active = true;
            if (activate != null) activate();
        }

        internal void OnDeactivate()
        {
            if (!active) return;
            active = false;
            if (Deactivate != null) Deactivate();
        }

        /// <summary>A person selected one item (or none) in the window.</summary>
        internal void Select(object item)
        {
            selected.Clear();
            if (item != null) selected.Add(item);
            OnSelectionChange();
        }

        internal bool IsSelected(object item)
        {
            return selected.Contains(item);
        }

        /// <summary>Drops selected items that left the folder and redraws the list.</summary>
        internal void Refresh()
        {
            var left = selected.RemoveAll(item => !currentFolder.Items.Contains(item)) > 0;
            if (window != null) window.Reload();
            if (left) OnSelectionChange();
        }

        private void OnSelectionChange()
        {
            if (SelectionChange != null) SelectionChange();
        }
    }

    /// <summary>The selected items, 1-based.</summary>
    public class Selection : IEnumerable
    {
        private readonly List<object> items;

        internal Selection(List<object> items)
        {
            this.items = items;
        }

        public int Count { get { return items.Count; } }

        public object this[object Index]
        {
            get { return items[Convert.ToInt32(Index) - 1]; }
        }

        /// <summary>One conversation header for each conversation topic among the selected mails.</summary>
        public Selection GetSelection(OlSelectionContents SelectionContents)
        {
            var headers = new List<object>();
            var topics = new List<string>();
            foreach (var item in items)
            {
                var mail = item as MailItem;
                if (mail == null || topics.Contains(mail.ConversationTopic)) continue;
                topics.Add(mail.ConversationTopic);
                headers.Add(new ConversationHeader(mail));
            }
            return new Selection(headers);
        }

        public IEnumerator GetEnumerator()
        {
            return items.GetEnumerator();
        }
    }

    /// <summary>A conversation: the mails of one store that share a conversation topic.</summary>
    public class ConversationHeader
    {
        private readonly MailItem mail;

        internal ConversationHeader(MailItem mail)
        {
            this.mail = mail;
        }

        public SimpleItems GetItems()
        {
            var folders = new List<MAPIFolder>();
            mail.Store.GetRootFolder().CollectFolders(folders);
            var found = new List<object>();
            foreach (var folder in folders)
            {
                foreach (var item in folder.Items)
                {
                    var other = item as MailItem;
                    if (other != null && other.ConversationTopic == mail.ConversationTopic) found.Add(other);
                }
            }
            return new SimpleItems(found);
        }
    }

    public class SimpleItems
    {
        private readonly List<object> items;

        internal SimpleItems(List<object> items)
        {
            this.items = items;
        }

        public int Count { get { return items.Count; } }
    }

    /// <summary>The stand-in's explorer shows every folder as a list, a table view.</summary>
    public class View
    {
        internal View()
        {
        }

        public OlViewType ViewType { get { return OlViewType.olTableView; } }
    }
}
