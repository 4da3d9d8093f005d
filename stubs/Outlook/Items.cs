// Stand-in for Outlook's items (Microsoft.Office.Interop.Outlook): mail, appointment, contact and task items with their property accessor and attachments.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.IO;

namespace Microsoft.Office.Interop.Outlook
{
    /// <summary>What every item kind shares: its folder, subject, body, categories, read state and the calls that file it.</summary>
    public abstract class OutlookItem
    {
        /// <summary>The date Outlook gives a date property that holds no date.</summary>
        internal static readonly DateTime NoDate = new DateTime(4501, 1, 1);

        private readonly OlDefaultFolders home;
        private MAPIFolder parent;
        private string categories;
        private bool unRead;

        internal OutlookItem(Application application, MAPIFolder parent, OlObjectClass itemClass, OlDefaultFolders home)
        {
            Application = application;
            this.parent = parent;
            this.home = home;
            Class = itemClass;
            // Set as soon as the item is made, whereas Outlook leaves EntryID empty until the item
            // is first saved or sent.
            EntryID = Guid.NewGuid().ToString("N");
            Subject = "";
            Body = "";
            PropertyAccessor = new PropertyAccessor(this);
        }

        internal static object Create(Application application, OlItemType type, MAPIFolder parent)
        {
            switch (type)
            {
                case OlItemType.olMailItem: return new MailItem(application, parent);
                case OlItemType.olAppointmentItem: return new AppointmentItem(application, parent);
                case OlItemType.olContactItem: return new ContactItem(application, parent);
                default: return new TaskItem(application, parent);
            }
        }

        [Browsable(false)]
        public Application Application { get; private set; }

        /// <summary>The folder the item is filed in, or will be filed in by Save.</summary>
        [Browsable(false)]
        public object Parent { get { return parent; } }

        public OlObjectClass Class { get; private set; }

        public string EntryID { get; private set; }

        public string Subject { get; set; }

        public string Body { get; set; }

        /// <summary>Names separated by commas or semicolons, kept as "A, B"; null when there are none.</summary>
        public string Categories
        {
            get { return categories; }
            set
            {
                var names = new List<string>();
                foreach (var name in (value ?? "").Split(',', ';'))
                {
                    if (name.Trim().Length > 0) names.Add(name.Trim());
                }
                categories = names.Count == 0 ? null : string.Join(", ", names.ToArray());
                Application.Changed();
            }
        }

        public bool UnRead
        {
            get { return unRead; }
            set { unRead = value; Application.Changed(); }
        }

        [Browsable(false)]
        public PropertyAccessor PropertyAccessor { get; private set; }

        /// <summary>Files the item in its folder: the one it was made in, else the default folder of its kind.</summary>
        public void Save()
        {
            if (parent == null) parent = Store.GetDefaultFolder(home);
            parent.Items.Insert(this);
            Application.Changed();
        }

        /// <summary>Moves the item to Deleted Items; an item already there, or never filed, is gone for good.</summary>
        public void Delete()
        {
            var deleted = Store.GetDefaultFolder(OlDefaultFolders.olFolderDeletedItems);
            if (parent == null || parent == deleted || !parent.Items.Contains(this))
            {
                if (parent != null) parent.Items.Remove(this);
                Application.Changed();
            }
            else
            {
                Move(deleted);
            }
        }

        public object Move(MAPIFolder DestFolder)
        {
            if (DestFolder == null) throw new ArgumentNullException("DestFolder");
            if (parent != null) parent.Items.Remove(this);
            parent = DestFolder;
            parent.Items.Insert(this);
            Application.Changed();
            // Returns the same object it was called on; Outlook returns the moved item as an
            // object of its own.
            return this;
        }

        /// <summary>Shows the item's fields in a plain window; Modal true waits until it is closed.</summary>
        public void Display(object Modal = null)
        {
            var window = new ItemWindow(this);
            if (Modal is bool && (bool)Modal) window.ShowDialog();
            else window.Show();
        }

        internal Store Store
        {
            get { return parent != null ? parent.Store : Application.Session.DefaultStore; }
        }

        internal MAPIFolder Folder
        {
            get { return parent; }
        }
    }

    public class MailItem : OutlookItem
    {
        private OlFlagStatus flagStatus;

        internal MailItem(Application application, MAPIFolder parent)
            : base(application, parent, OlObjectClass.olMail, OlDefaultFolders.olFolderDrafts)
        {
            FlagRequest = "";
            TaskStartDate = TaskDueDate = TaskCompletedDate = ReminderTime = NoDate;
            Attachments = new Attachments();
        }

        public string To { get; set; }

        public string CC { get; set; }

        public string SenderName { get; set; }

        public string SenderEmailAddress { get; set; }

        public bool Sent { get; private set; }

        public Attachments Attachments { get; private set; }

        /// <summary>The subject without its reply and forward prefixes.</summary>
        public string ConversationTopic
        {
            get
            {
                var topic = Subject ?? "";
                while (topic.StartsWith("RE: ", StringComparison.OrdinalIgnoreCase) || topic.StartsWith("FW: ", StringComparison.OrdinalIgnoreCase))
                {
                    topic = topic.Substring(4);
                }
                return topic;
            }
        }

        public string FlagRequest { get; set; }

        /// <summary>Complete stamps today as the completed date; anything else clears it.</summary>
        public OlFlagStatus FlagStatus
        {
            get { return flagStatus; }
            set
            {
                flagStatus = value;
                if (value != OlFlagStatus.olFlagComplete) TaskCompletedDate = NoDate;
                else if (TaskCompletedDate == NoDate) TaskCompletedDate = DateTime.Today;
                Application.Changed();
            }
        }

        public DateTime TaskStartDate { get; set; }

        public DateTime TaskDueDate { get; set; }

        public DateTime TaskCompletedDate { get; set; }

        public bool ReminderSet { get; set; }

        public DateTime ReminderTime { get; set; }

        /// <summary>Flags the mail with the interval's start and due dates (a Monday-to-Friday week).</summary>
        public void MarkAsTask(OlMarkInterval MarkInterval)
        {
            if (MarkInterval == OlMarkInterval.olMarkComplete)
            {
                FlagStatus = OlFlagStatus.olFlagComplete;
                return;
            }
            var today = DateTime.Today;
            switch (MarkInterval)
            {
                case OlMarkInterval.olMarkToday:
                    TaskStartDate = TaskDueDate = today;
                    break;
                case OlMarkInterval.olMarkTomorrow:
                    TaskStartDate = TaskDueDate = today.AddDays(1);
                    break;
                case OlMarkInterval.olMarkThisWeek:
                    TaskStartDate = today;
                    TaskDueDate = today.AddDays(Math.Max(0, DayOfWeek.Friday - today.DayOfWeek));
                    break;
                case OlMarkInterval.olMarkNextWeek:
                    var days = (8 - (int)today.DayOfWeek) % 7;
                    TaskStartDate = today.AddDays(days == 0 ? 7 : days);
                    TaskDueDate = TaskStartDate.AddDays(4);
                    break;
                default:
                    TaskStartDate = TaskDueDate = NoDate;
                    break;
            }
            if (string.IsNullOrEmpty(FlagRequest)) FlagRequest = "Follow up";
            FlagStatus = OlFlagStatus.olFlagMarked;
        }

        public void ClearTaskFlag()
        {
            FlagRequest = "";
            TaskStartDate = TaskDueDate = ReminderTime = NoDate;
            ReminderSet = false;
            FlagStatus = OlFlagStatus.olNoFlag;
        }

        public MailItem Reply()
        {
            return Respond("RE: ", Sender, null);
        }

        public MailItem ReplyAll()
        {
            return Respond("RE: ", string.IsNullOrEmpty(To) ? Sender : Sender + "; " + To, CC);
        }

        public MailItem Forward()
        {
            var forward = Respond("FW: ", null, null);
            foreach (Attachment attachment in Attachments) forward.Attachments.Insert(attachment);
            return forward;
        }

        /// <summary>Files the mail in Sent Items; it needs at least one recipient.</summary>
        public void Send()
        {
            // Nothing is transmitted: the mail is only marked Sent and moved to Sent Items in its
            // own store.
            if (string.IsNullOrEmpty(To) && string.IsNullOrEmpty(CC)) throw new InvalidOperationException("The mail has no recipient.");
            Sent = true;
            Move(Store.GetDefaultFolder(OlDefaultFolders.olFolderSentMail));
        }

        private string Sender
        {
            get { return string.IsNullOrEmpty(SenderEmailAddress) ? SenderName : SenderEmailAddress; }
        }

        private MailItem Respond(string prefix, string to, string cc)
        {
            var response = new MailItem(Application, null);
            response.Subject = prefix + ConversationTopic;
            response.To = to;
            response.CC = cc;
            response.Body = Environment.NewLine + Environment.NewLine + "From: " + SenderName + Environment.NewLine
                + "Subject: " + Subject + Environment.NewLine + Environment.NewLine + Body;
            return response;
        }
    }

    public class AppointmentItem : OutlookItem
    {
        internal AppointmentItem(Application application, MAPIFolder parent)
            : base(application, parent, OlObjectClass.olAppointment, OlDefaultFolders.olFolderCalendar)
        {
        }
    }

    public class ContactItem : OutlookItem
    {
        internal ContactItem(Application application, MAPIFolder parent)
            : base(application, parent, OlObjectClass.olContact, OlDefaultFolders.olFolderContacts)
        {
        }
    }

    public class TaskItem : OutlookItem
    {
        internal TaskItem(Application application, MAPIFolder parent)
            : base(application, parent, OlObjectClass.olTask, OlDefaultFolders.olFolderTasks)
        {
        }
    }

    /// <summary>An item's named properties, kept in memory.</summary>
    public class PropertyAccessor
    {
        /// <summary>The to-do flags (PR_TODO_ITEM_FLAGS): 1 marks a mail as a task.</summary>
        private const string ToDoItemFlags = "http://schemas.microsoft.com/mapi/proptag/0x0E2B0003";
        private readonly Dictionary<string, object> values = new Dictionary<string, object>();
        private readonly OutlookItem item;

        internal PropertyAccessor(OutlookItem item)
        {
            this.item = item;
        }

        public object GetProperty(string SchemaName)
        {
            object value;
            // Only values stored by SetProperty are found; unlike Outlook, a schema name for a
            // built-in property such as the subject is not mapped to the item's field and throws
            // here.
            if (!values.TryGetValue(SchemaName, out value)) throw new ArgumentException("The property " + SchemaName + " is not set on this item.", "SchemaName");
            return value;
        }

        public void SetProperty(string SchemaName, object Value)
        {
            values[SchemaName] = Value;
            var mail = item as MailItem;
            if (SchemaName == ToDoItemFlags && Equals(Value, 1) && mail != null && mail.FlagStatus == OlFlagStatus.olNoFlag) mail.FlagStatus = OlFlagStatus.olFlagMarked;
        }
    }

    /// <summary>A mail's attachments.</summary>
    public class Attachments : IEnumerable
    {
        private readonly List<Attachment> list = new List<Attachment>();

        internal Attachments()
        {
        }

        public int Count { get { return list.Count; } }

        /// <summary>Attaches a copy of the file at Source; a missing file throws.</summary>
        public Attachment Add(object Source, object Type = null, object Position = null, object DisplayName = null)
        {
            var path = (string)Source;
            // Type and Position are ignored, so every attachment is a copy of the file's bytes,
            // even where Outlook would attach a link or place it at a position in the body.
            var attachment = new Attachment(Path.GetFileName(path), DisplayName as string ?? Path.GetFileName(path), File.ReadAllBytes(path));
            list.Add(attachment);
            return attachment;
        }

        internal void Insert(Attachment attachment)
        {
            list.Add(attachment);
        }

        public IEnumerator GetEnumerator()
        {
            return list.GetEnumerator();
        }
    }

    public class Attachment
    {
        internal Attachment(string fileName, string displayName, byte[] content)
        {
            FileName = fileName;
            DisplayName = displayName;
            Content = content;
        }

        public string FileName { get; private set; }

        public string DisplayName { get; set; }

        internal byte[] Content { get; private set; }

        public override string ToString()
        {
            return DisplayName;
        }
    }
}
