// Stand-in for Outlook's Store, Categories and Category (Microsoft.Office.Interop.Outlook): a store's folders and its colour categories.
using System;
using System.Collections;
using System.Collections.Generic;

namespace Microsoft.Office.Interop.Outlook
{
    /// <summary>
    /// An in-memory store: one root folder named after the store holds seven default folders, plus
    /// the store's category list; Outlook also offers other default folders, such as the Outbox,
    /// which throw ArgumentException in this stub, and StoreID here is a new GUID on each run.
    /// </summary>
    public class Store
    {
        private readonly Dictionary<OlDefaultFolders, MAPIFolder> defaults = new Dictionary<OlDefaultFolders, MAPIFolder>();
        private readonly MAPIFolder root;

        internal Store(Application application, string displayName)
        {
            DisplayName = displayName;
            StoreID = Guid.NewGuid().ToString("N");
            Categories = new Categories();
            root = new Folder(application, this, null, displayName, OlItemType.olMailItem);
            AddDefault(OlDefaultFolders.olFolderInbox, "Inbox");
            AddDefault(OlDefaultFolders.olFolderCalendar, "Calendar");
            AddDefault(OlDefaultFolders.olFolderContacts, "Contacts");
            AddDefault(OlDefaultFolders.olFolderTasks, "Tasks");
            AddDefault(OlDefaultFolders.olFolderDrafts, "Drafts");
            AddDefault(OlDefaultFolders.olFolderSentMail, "Sent Items");
            AddDefault(OlDefaultFolders.olFolderDeletedItems, "Deleted Items");
        }

        private void AddDefault(OlDefaultFolders type, string name)
        {
            defaults[type] = root.Folders.Add(name, type);
        }

        public string DisplayName { get; private set; }

        public string StoreID { get; private set; }

        public Categories Categories { get; private set; }

        /// <summary>The stand-in's explorer lists items one by one and never groups them by conversation.</summary>
        public bool IsConversationEnabled { get { return false; } }

        public MAPIFolder GetRootFolder()
        {
            return root;
        }

        public MAPIFolder GetDefaultFolder(OlDefaultFolders FolderType)
        {
            MAPIFolder folder;
            if (!defaults.TryGetValue(FolderType, out folder)) throw new ArgumentException("The store has no default folder " + FolderType, "FolderType");
            return folder;
        }
    }

    /// <summary>The store's master category list; names are unique regardless of case.</summary>
    public class Categories : IEnumerable
    {
        private readonly List<Category> list = new List<Category>();

        public int Count { get { return list.Count; } }

        public Category Add(string Name, object Color = null, object ShortcutKey = null)
        {
            if (string.IsNullOrEmpty(Name)) throw new ArgumentException("A category needs a name.", "Name");
            if (list.Exists(c => string.Equals(c.Name, Name, StringComparison.OrdinalIgnoreCase))) throw new ArgumentException("A category named " + Name + " already exists.", "Name");
            var category = new Category(Name, Color is OlCategoryColor ? (OlCategoryColor)Color : OlCategoryColor.olCategoryColorNone);
            list.Add(category);
            return category;
        }

        public IEnumerator GetEnumerator()
        {
            return list.GetEnumerator();
        }
    }

    public class Category
    {
        internal Category(string name, OlCategoryColor color)
        {
            Name = name;
            Color = color;
        }

        public string Name { get; set; }

        public OlCategoryColor Color { get; set; }
    }
}
