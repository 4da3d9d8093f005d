// Stand-in for DevExpress: DevExpress.XtraBars bar items (buttons, check items, sub menus), their links and ItemClick.
using System;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.XtraBars.Ribbon;

namespace DevExpress.XtraBars
{
    public enum BarItemPaintStyle
    {
        Standard,
        CaptionGlyph
    }

    public enum BarButtonStyle
    {
        Default,
        Check
    }

    public enum BarItemVisibility
    {
        Always,
        Never
    }

    [Flags]
    public enum BarLinkUserDefines
    {
        None = 0,
        KeyTip = 1
    }

    public delegate void ItemClickEventHandler(object sender, ItemClickEventArgs e);

    public class ItemClickEventArgs : EventArgs
    {
        public ItemClickEventArgs(BarItem item)
        {
            Item = item;
        }

        public BarItem Item { get; }
    }

    public class BarShortcut
    {
        public BarShortcut(Keys key)
        {
            Key = key;
        }

        public Keys Key { get; }
    }

    /// <summary>
    /// What holds items and the image lists their indexes point into: a BarManager or a RibbonControl.
    /// </summary>
    internal interface IBarItemsOwner
    {
        ImageList Images { get; }
        ImageList LargeImages { get; }
    }

    /// <summary>
    /// A command shown by the links of bars and menus. A click (a user's or PerformClick) toggles a check item
    /// first and then raises ItemClick; a sub item raises ItemClick when it opens.
    /// </summary>
    public class BarItem : Component
    {
        private string caption = "";
        private bool enabled = true;
        private Image glyph;
        private Image largeGlyph;
        private int imageIndex = -1;
        private int largeImageIndex = -1;

        internal IBarItemsOwner Owner;

        // Raised when something that the bars show changes.
        internal event EventHandler Changed;

        public event ItemClickEventHandler ItemClick;

        public string Caption
        {
            get { return caption; }
            set { caption = value ?? ""; OnChanged(); }
        }

        public bool CloseSubMenuOnClick { get; set; } = true;

        public string Description { get; set; }

        public bool Enabled
        {
            get { return enabled; }
            set { enabled = value; OnChanged(); }
        }

        public Image Glyph
        {
            get { return glyph; }
            set { glyph = value; OnChanged(); }
        }

        public string Hint { get; set; }

        public int Id { get; set; }

        public int ImageIndex
        {
            get { return imageIndex; }
            set { imageIndex = value; OnChanged(); }
        }

        public int ImageIndexDisabled { get; set; } = -1;

        public StateAppearances ItemAppearance { get; } = new StateAppearances();

        public StateAppearances ItemInMenuAppearance { get; } = new StateAppearances();

        public BarShortcut ItemShortcut { get; set; }

        public Image LargeGlyph
        {
            get { return largeGlyph; }
            set { largeGlyph = value; OnChanged(); }
        }

        public int LargeImageIndex
        {
            get { return largeImageIndex; }
            set { largeImageIndex = value; OnChanged(); }
        }

        public int LargeImageIndexDisabled { get; set; } = -1;

        public string Name { get; set; }

        public BarItemPaintStyle PaintStyle { get; set; }

        public RibbonItemStyles RibbonStyle { get; set; }

        public SuperToolTip SuperTip { get; set; }

        public object Tag { get; set; }

        public BarItemVisibility Visibility { get; set; }

        /// <summary>
        /// Clicks the item as a user does: nothing when disabled, else a check item toggles and ItemClick follows.
        /// </summary>
        public void PerformClick()
        {
            if (!Enabled)
                return;
            Toggle();
            ItemClick?.Invoke(this, new ItemClickEventArgs(this));
        }

        internal virtual void Toggle()
        {
        }

        internal virtual bool IsChecked => false;

        internal virtual string ToolTipText => SuperTip != null ? SuperTip.ToString() : Hint;

        internal void OnChanged()
        {
            Changed?.Invoke(this, EventArgs.Empty);
        }

        // The small image for menus, the large one for large buttons in bars, each falling back on the other.
        internal Image GetImage(bool large)
        {
            Image small = glyph ?? FromList(Owner?.Images, !enabled && ImageIndexDisabled >= 0 ? ImageIndexDisabled : imageIndex);
            Image big = largeGlyph ?? FromList(Owner?.LargeImages, !enabled && LargeImageIndexDisabled >= 0 ? LargeImageIndexDisabled : largeImageIndex);
            return large ? big ?? small : small ?? big;
        }

        private static Image FromList(ImageList list, int index)
        {
            return list != null && index >= 0 && index < list.Images.Count ? list.Images[index] : null;
        }
    }

    public class BarButtonItem : BarItem
    {
        private bool down;

        public BarButtonStyle ButtonStyle { get; set; }

        /// <summary>
        /// The pressed state of a button whose ButtonStyle is Check.
        /// </summary>
        public bool Down
        {
            get { return down; }
            set { down = value; OnChanged(); }
        }

        internal override void Toggle()
        {
            if (ButtonStyle == BarButtonStyle.Check)
                Down = !Down;
        }

        internal override bool IsChecked => ButtonStyle == BarButtonStyle.Check && down;
    }

    public class BarLargeButtonItem : BarButtonItem
    {
    }

    public class BarCheckItem : BarItem
    {
        private bool isChecked;

        public bool Checked
        {
            get { return isChecked; }
            set { isChecked = value; OnChanged(); }
        }

        internal override void Toggle()
        {
            Checked = !Checked;
        }

        internal override bool IsChecked => isChecked;
    }

    /// <summary>
    /// A sub menu: its links show when it opens, after its ItemClick, so items added there show.
    /// </summary>
    public class BarSubItem : BarItem
    {
        private bool linksLoaded;

        public SuperToolTip DropDownSuperTip { get; set; }

        public BarItemLinkCollection ItemLinks { get; } = new BarItemLinkCollection();

        public ItemList<LinkPersistInfo> LinksPersistInfo { get; } = new ItemList<LinkPersistInfo>();

        public void AddItems(params BarItem[] items)
        {
            foreach (var item in items)
                ItemLinks.Add(item);
        }

        internal override string ToolTipText => base.ToolTipText ?? DropDownSuperTip?.ToString();

        // The designer's links become the item's links once, when its owner ends initialisation.
        internal void LoadLinks()
        {
            if (linksLoaded)
                return;
            linksLoaded = true;
            LinkPersistInfo.Load(LinksPersistInfo, ItemLinks);
        }
    }

    /// <summary>
    /// One place of an item in a bar or menu.
    /// </summary>
    public class BarItemLink
    {
        internal BarItemLink(BarItem item, bool beginGroup)
        {
            Item = item;
            BeginGroup = beginGroup;
        }

        public BarItem Item { get; }

        internal bool BeginGroup { get; }

        // False when the user has taken the link off a bar.
        internal bool Visible = true;
    }

    public class BarItemLinkCollection : Collection<BarItemLink>
    {
        public void Add(BarItem item)
        {
            Add(item, false);
        }

        public void Add(BarItem item, bool beginGroup)
        {
            Add(new BarItemLink(item, beginGroup));
        }
    }

    /// <summary>
    /// A link as the designer writes it; its owner turns it into an item link when initialised.
    /// </summary>
    public class LinkPersistInfo
    {
        public LinkPersistInfo(BarItem item)
            : this(item, false)
        {
        }

        public LinkPersistInfo(BarItem item, bool beginGroup)
        {
            Item = item;
            BeginGroup = beginGroup;
        }

        public LinkPersistInfo(BarLinkUserDefines userDefines, BarItem item, string caption, bool beginGroup, bool visible,
            bool mostRecentlyUsed, int width, Image glyph, BarItemPaintStyle paintStyle, string keyTip, string dropDownKeyTip)
            : this(item, beginGroup)
        {
            Visible = visible;
        }

        internal BarItem Item { get; }

        internal bool BeginGroup { get; }

        internal bool Visible { get; } = true;

        internal static void Load(ItemList<LinkPersistInfo> infos, BarItemLinkCollection links)
        {
            foreach (var info in infos)
            {
                links.Add(info.Item, info.BeginGroup);
                links[links.Count - 1].Visible = info.Visible;
            }
        }
    }
}
