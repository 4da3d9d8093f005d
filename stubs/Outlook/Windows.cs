// Stand-in for Outlook's windows (Microsoft.Office.Interop.Outlook): a plain explorer window, item window and folder picker.
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace Microsoft.Office.Interop.Outlook
{
    /// <summary>A list entry: the object it stands for and the text it shows.</summary>
    internal sealed class ListRow
    {
        internal ListRow(object value, string text)
        {
            Value = value;
            Text = text;
        }

        internal object Value { get; private set; }

        internal string Text { get; private set; }

        public override string ToString()
        {
            return Text;
        }
    }

    /// <summary>The store's folders on the left ("folderList"), the current folder's items on the right ("itemList").</summary>
    internal sealed class ExplorerWindow : Form
    {
        private readonly Explorer explorer;
        private readonly ListBox folderList = new ListBox { Name = "folderList", Dock = DockStyle.Left, Width = 160, IntegralHeight = false };
        private readonly ListBox itemList = new ListBox { Name = "itemList", Dock = DockStyle.Fill, IntegralHeight = false };
        private bool syncing;

        internal ExplorerWindow(Explorer explorer)
        {
            this.explorer = explorer;
            Size = new Size(800, 500);
            Controls.Add(itemList);
            Controls.Add(folderList);
            folderList.SelectedIndexChanged += (s, e) =>
            {
                var row = folderList.SelectedItem as ListRow;
                if (!syncing && row != null && row.Value != explorer.CurrentFolder) explorer.CurrentFolder = (MAPIFolder)row.Value;
            };
            itemList.SelectedIndexChanged += (s, e) =>
            {
                var row = itemList.SelectedItem as ListRow;
                // The item list takes one selection at a time, so a click leaves exactly one item
                // selected (or none), whereas Outlook's explorer lets a person select several
                // items at once.
                if (!syncing) explorer.Select(row == null ? null : row.Value);
            };
            itemList.DoubleClick += (s, e) =>
            {
                var row = itemList.SelectedItem as ListRow;
                if (row != null) ((OutlookItem)row.Value).Display();
            };
            Activated += (s, e) => explorer.OnActivate();
            Deactivate += (s, e) => explorer.OnDeactivate();
            Reload();
        }

        internal void Reload()
        {
            var folder = explorer.CurrentFolder;
            Text = folder.Name + " - " + folder.Store.DisplayName;
            syncing = true;
            folderList.Items.Clear();
            var folders = new List<MAPIFolder>();
            folder.Store.GetRootFolder().CollectFolders(folders);
            foreach (var each in folders)
            {
                folderList.Items.Add(new ListRow(each, new string(' ', 2 * (each.FolderPath.Split('\\').Length - 3)) + each.Name));
                if (each == folder) folderList.SelectedIndex = folderList.Items.Count - 1;
            }
            itemList.Items.Clear();
            foreach (OutlookItem item in folder.Items)
            {
                itemList.Items.Add(new ListRow(item, Describe(item)));
            }
            syncing = false;
            ShowSelection();
        }

        internal void ShowSelection()
        {
            syncing = true;
            // Only the first selected item found is highlighted, so a selection of several items
            // made through AddToSelection shows as one row here, unlike Outlook, which highlights
            // them all.
            itemList.SelectedIndex = -1;
            for (var i = 0; i < itemList.Items.Count; i++)
            {
                if (explorer.IsSelected(((ListRow)itemList.Items[i]).Value))
                {
                    itemList.SelectedIndex = i;
                    break;
                }
            }
            syncing = false;
        }

        private static string Describe(OutlookItem item)
        {
            var text = item.Subject;
            if (item.UnRead) text += "  (unread)";
            if (item.Categories != null) text += "  [" + item.Categories + "]";
            var mail = item as MailItem;
            if (mail != null && mail.FlagStatus == OlFlagStatus.olFlagMarked) text += "  (flagged)";
            if (mail != null && mail.FlagStatus == OlFlagStatus.olFlagComplete) text += "  (completed)";
            return text;
        }
    }

    /// <summary>An item's fields ("itemFields"), with a "sendButton" for a mail not yet sent.</summary>
    internal sealed class ItemWindow : Form
    {
        internal ItemWindow(OutlookItem item)
        {
            Text = item.Subject;
            Size = new Size(500, 500);
            Controls.Add(new PropertyGrid { Name = "itemFields", Dock = DockStyle.Fill, SelectedObject = item, ToolbarVisible = false });
            var mail = item as MailItem;
            if (mail != null && !mail.Sent)
            {
                var send = new Button { Name = "sendButton", Text = "Send", Dock = DockStyle.Bottom };
                send.Click += (s, e) =>
                {
                    try
                    {
                        mail.Send();
                        Close();
                    }
                    catch (System.InvalidOperationException ex)
                    {
                        MessageBox.Show(this, ex.Message, Text);
                    }
                };
                Controls.Add(send);
            }
        }
    }

    /// <summary>Every folder by path ("folderList"), with "okButton" and "cancelButton".</summary>
    internal sealed class FolderPicker : Form
    {
        private readonly ListBox folderList = new ListBox { Name = "folderList", Dock = DockStyle.Fill, IntegralHeight = false };

        internal FolderPicker(List<MAPIFolder> folders)
        {
            Text = "Select Folder";
            Size = new Size(360, 400);
            foreach (var folder in folders) folderList.Items.Add(new ListRow(folder, folder.FolderPath));
            var ok = new Button { Name = "okButton", Text = "OK", DialogResult = DialogResult.OK };
            var cancel = new Button { Name = "cancelButton", Text = "Cancel", DialogResult = DialogResult.Cancel };
            var buttons = new FlowLayoutPanel { Dock = DockStyle.Bottom, FlowDirection = FlowDirection.RightToLeft, Height = 36 };
            buttons.Controls.Add(cancel);
            buttons.Controls.Add(ok);
            Controls.Add(folderList);
            Controls.Add(buttons);
            AcceptButton = ok;
            CancelButton = cancel;
            folderList.DoubleClick += (s, e) => ok.PerformClick();
        }

        internal MAPIFolder Picked
        {
            get
            {
                var row = folderList.SelectedItem as ListRow;
                return row == null ? null : (MAPIFolder)row.Value;
            }
        }
    }
}
