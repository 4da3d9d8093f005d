// Stand-in for Outlook's MAPIFolder, Folder, Folders and Items (Microsoft.Office.Interop.Outlook): in-memory folders holding items.
using System;
using System.Collections;
using System.Collections.Generic;

namespace Microsoft.Office.Interop.Outlook
{
    public class MAPIFolder
    {
        internal MAPIFolder(Application application, Store store, MAPIFolder parent, string name, OlItemType defaultItemType)
        {
            Application = application;
            Store = store;
            Parent = parent;
            Name = name;
            DefaultItemType = defaultItemType;
            Folders = new Folders(this);
            Items = new Items(this);
        }

        public Application Application { get; private set; }

        public Store Store { get; private set; }

        public string StoreID { get { return Store.StoreID; } }

        public object Parent { get; private set; }

        public string Name { get; set; }

        public string FolderPath
        {
            get
            {
                var parent = Parent as MAPIFolder;
                return parent == null ? "\\\\" + Name : parent.FolderPath + "\\" + Name;
            }
        }

        public OlItemType DefaultItemType { get; private set; }

        public Folders Folders { get; private set; }

        public Items Items { get; private set; }

        internal void CollectFolders(List<MAPIFolder> into)
        {
            into.Add(this);
            foreach (MAPIFolder child in Folders) child.CollectFolders(into);
        }
    }

    public class Folder : MAPIFolder
    {
        internal Folder(Application application, Store store, MAPIFolder parent, string name, OlItemType defaultItemType)
            : base(application, store, parent, name, defaultItemType)
        {
        }
    }

    /// <summary>A folder's subfolders, by 1-based position or by name.</summary>
    public class Folders : IEnumerable
    {
        private readonly MAPIFolder owner;
        private readonly List<MAPIFolder> list = new List<MAPIFolder>();

        internal Folders(MAPIFolder owner)
        {
            this.owner = owner;
        }

        /// <summary>
        /// Outlook's Folders also has an Item indexer and a Remove method; this stub has neither,
        /// so subfolders can be reached only by enumerating.
        /// </summary>
        public int Count { get { return list.Count; } }

        /// <summary>Type, an OlDefaultFolders value, sets the kind of item the folder holds; by default its parent's.</summary>
        public MAPIFolder Add(string Name, object Type = null)
        {
            if (list.Exists(f => f.Name == Name)) throw new ArgumentException("A folder named " + Name + " already exists.", "Name");
            var itemType = owner.DefaultItemType;
            if (Type is OlDefaultFolders)
            {
                switch ((OlDefaultFolders)Type)
                {
                    case OlDefaultFolders.olFolderCalendar: itemType = OlItemType.olAppointmentItem; break;
                    case OlDefaultFolders.olFolderContacts: itemType = OlItemType.olContactItem; break;
                    case OlDefaultFolders.olFolderTasks: itemType = OlItemType.olTaskItem; break;
                    default: itemType = OlItemType.olMailItem; break;
                }
            }
            var folder = new Folder(owner.Application, owner.Store, owner, Name, itemType);
            list.Add(folder);
            owner.Application.Changed();
            return folder;
        }

        public IEnumerator GetEnumerator()
        {
            return list.GetEnumerator();
        }
    }

    /// <summary>A folder's items in the order they were filed, 1-based.</summary>
    public class Items : IEnumerable
    {
        private readonly MAPIFolder owner;
        private readonly List<object> list = new List<object>();

        internal Items(MAPIFolder owner)
        {
            this.owner = owner;
        }

        public int Count { get { return list.Count; } }

        public object this[object Index]
        {
            // Only a number works here: Outlook also accepts a string and matches it against the
            // items' default property, but a non-numeric string makes Convert.ToInt32 throw a
            // FormatException in this stub.
            get { return list[Convert.ToInt32(Index) - 1]; }
        }

        /// <summary>A new item of the given OlItemType (by default the folder's); Save files it here.</summary>
        public object Add(object Type = null)
        {
            // A message-class string passed as Type is ignored here and the folder's default kind
            // is made, whereas Outlook creates an item of that message class.
            return OutlookItem.Create(owner.Application, Type is OlItemType ? (OlItemType)Type : owner.DefaultItemType, owner);
        }

        internal bool Contains(object item)
        {
            return list.Contains(item);
        }

        internal void Insert(object item)
        {
            if (!list.Contains(item)) list.Add(item);
        }

        internal void Remove(object item)
        {
            list.Remove(item);
        }

        public IEnumerator GetEnumerator()
        {
            return list.GetEnumerator();
        }
    }
}
