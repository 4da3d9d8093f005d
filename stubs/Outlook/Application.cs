// Stand-in for Outlook's Application and NameSpace (Microsoft.Office.Interop.Outlook): one in-memory store and one explorer.
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using Microsoft.Office.Core;

namespace Microsoft.Office.Interop.Outlook
{
    public interface _Application
    {
        Explorer ActiveExplorer();
        object CreateItem(OlItemType ItemType);
        NameSpace GetNamespace(string Type);
        COMAddIns COMAddIns { get; }
        string Version { get; }
    }

    /// <summary>The host: a MAPI namespace with one store, one explorer on its Inbox, and the loaded add-ins.</summary>
    public class Application : _Application
    {
        private readonly NameSpace session;
        private readonly Explorer explorer;

        public Application()
        {
            COMAddIns = new COMAddIns();
            session = new NameSpace(this);
            explorer = new Explorer(this, session.GetDefaultFolder(OlDefaultFolders.olFolderInbox));
        }

        public COMAddIns COMAddIns { get; private set; }

        public NameSpace Session { get { return session; } }

        /// <summary>The stand-in's own version.</summary>
        public string Version { get { return typeof(Application).Assembly.GetName().Version.ToString(); } }

        public Explorer ActiveExplorer()
        {
            return explorer;
        }

        /// <summary>A new, unsaved item; Save files it in the default folder of its kind.</summary>
        public object CreateItem(OlItemType ItemType)
        {
            return OutlookItem.Create(this, ItemType, null);
        }

        public NameSpace GetNamespace(string Type)
        {
            if (Type != "MAPI") throw new ArgumentException("Only the MAPI namespace exists.", "Type");
            return session;
        }

        /// <summary>Called by items and folders when their data changes, so the explorer shows it.</summary>
        internal void Changed()
        {
            if (explorer != null) explorer.Refresh();
        }
    }

    public class NameSpace
    {
        private readonly List<Store> stores = new List<Store>();

        internal NameSpace(Application application)
        {
            Application = application;
            stores.Add(new Store(application, "Personal Folders"));
        }

        public Application Application { get; private set; }

        public string CurrentProfileName { get { return "Outlook"; } }

        public Store DefaultStore { get { return stores[0]; } }

        /// <summary>The default store's categories.</summary>
        public Categories Categories { get { return DefaultStore.Categories; } }

        public MAPIFolder GetDefaultFolder(OlDefaultFolders FolderType)
        {
            return DefaultStore.GetDefaultFolder(FolderType);
        }

        public Store GetStoreFromID(string ID)
        {
            var store = stores.Find(s => s.StoreID == ID);
            if (store == null) throw new ArgumentException("No store has the ID " + ID, "ID");
            return store;
        }

        /// <summary>Shows the folder list as a modal dialog; null when cancelled.</summary>
        public MAPIFolder PickFolder()
        {
            var folders = new List<MAPIFolder>();
            foreach (var store in stores) store.GetRootFolder().CollectFolders(folders);
            using (var picker = new FolderPicker(folders))
            {
                return picker.ShowDialog() == DialogResult.OK ? picker.Picked : null;
            }
        }
    }
}
