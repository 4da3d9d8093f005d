// Stand-in for DevExpress: DevExpress.XtraBars popup menus, shown as Windows Forms context menus built from their links.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.XtraBars.Ribbon;

namespace DevExpress.XtraBars
{
    /// <summary>
    /// Builds the Windows Forms items that show bar items in menus and bars.
    /// </summary>
    internal static class BarViews
    {
        // Fills a menu with the links: separators before groups, sub menus filled when they open.
        internal static void Fill(ToolStripItemCollection target, BarItemLinkCollection links)
        {
            foreach (var link in links)
            {
                var item = link.Item;
                if (item.Visibility == BarItemVisibility.Never)
                    continue;
                if (link.BeginGroup && target.Count > 0)
                    target.Add(new ToolStripSeparator());

                var menuItem = new BarMenuItem { Tag = item };
                Update(menuItem, false);
                if (!item.ItemInMenuAppearance.Normal.BackColor.IsEmpty)
                    menuItem.BackColor = item.ItemInMenuAppearance.Normal.BackColor;
                if (item is BarSubItem subItem)
                    MakeSubMenu(menuItem, subItem);
                target.Add(menuItem);
            }
        }

        // A button for a bar: large items show their large image above the caption.
        internal static ToolStripItem CreateBarButton(BarItem item)
        {
            ToolStripItem button;
            if (item is BarSubItem subItem)
            {
                var dropDown = new ToolStripDropDownButton();
                MakeSubMenu(dropDown, subItem);
                button = dropDown;
            }
            else
            {
                button = new ToolStripButton();
                button.Click += (sender, e) => item.PerformClick();
            }
            button.Tag = item;
            Update(button, true);
            return button;
        }

        // Shows the item's current caption, image, state and tool tip.
        internal static void Update(ToolStripItem view, bool inBar)
        {
            var item = (BarItem)view.Tag;
            var large = inBar && item is BarLargeButtonItem;
            view.Text = item.Caption;
            view.Image = item.GetImage(large);
            view.Enabled = item.Enabled;
            view.ToolTipText = item.ToolTipText;
            if (inBar)
            {
                view.DisplayStyle = view.Image == null ? ToolStripItemDisplayStyle.Text
                    : large || item.PaintStyle == BarItemPaintStyle.CaptionGlyph ? ToolStripItemDisplayStyle.ImageAndText
                    : ToolStripItemDisplayStyle.Image;
                view.TextImageRelation = large ? TextImageRelation.ImageAboveText : TextImageRelation.ImageBeforeText;
                if (item.ItemAppearance.Normal.Options.UseBackColor)
                    view.BackColor = item.ItemAppearance.Normal.BackColor;
            }
            if (view is ToolStripButton button)
                button.Checked = item.IsChecked;
            else if (view is ToolStripMenuItem menuItem)
                menuItem.Checked = item.IsChecked;
        }

        // The sub menu opens through the sub item's ItemClick and then shows the links it holds at that time.
        private static void MakeSubMenu(ToolStripDropDownItem view, BarSubItem subItem)
        {
            view.DropDownItems.Add(new ToolStripMenuItem { Enabled = false });
            view.DropDownOpening += (sender, e) =>
            {
                subItem.PerformClick();
                view.DropDownItems.Clear();
                Fill(view.DropDownItems, subItem.ItemLinks);
                if (view.DropDownItems.Count == 0)
                    view.DropDownItems.Add(new ToolStripMenuItem { Enabled = false });
            };
        }
    }

    /// <summary>
    /// A menu item that closes its menus before the item's ItemClick runs, unless the item keeps them open.
    /// </summary>
    internal class BarMenuItem : ToolStripMenuItem
    {
        protected override void OnClick(EventArgs e)
        {
            var item = (BarItem)Tag;
            if (item is BarSubItem)
            {
                base.OnClick(e);
                return;
            }
            if (item.CloseSubMenuOnClick)
            {
                base.OnClick(e);
                ToolStripDropDown top = null;
                for (var strip = Owner; strip is ToolStripDropDown dropDown; strip = dropDown.OwnerItem?.Owner)
                    top = dropDown;
                top?.Close(ToolStripDropDownCloseReason.ItemClicked);
            }
            item.PerformClick();
            if (!item.CloseSubMenuOnClick)
                BarViews.Update(this, false);
        }
    }

    /// <summary>
    /// A menu of item links that pops up at a screen point; BeforePopup may cancel it, Popup follows the showing
    /// and CloseUp the closing.
    /// </summary>
    public class PopupMenuBase : Component
    {
        private ContextMenuStrip window;
        private Point location;

        public event CancelEventHandler BeforePopup;

        public event EventHandler CloseUp;

        public event EventHandler Popup;

        public BarItemLinkCollection ItemLinks { get; } = new BarItemLinkCollection();

        public BarManager Manager { get; set; }

        public string Name { get; set; }

        public RibbonControl Ribbon { get; set; }

        public bool Visible => window != null && window.Visible;

        public virtual void ShowPopup(Point p)
        {
            ShowPopup(Manager, p);
        }

        public virtual void ShowPopup(BarManager manager, Point p)
        {
            ShowPopup(manager, p, null);
        }

        public virtual void ShowPopup(BarManager manager, Point p, PopupMenuBase parentPopup)
        {
            var e = new CancelEventArgs();
            BeforePopup?.Invoke(this, e);
            if (e.Cancel)
                return;

            HidePopup();
            window?.Dispose();
            window = CreateWindow();
            BarViews.Fill(window.Items, ItemLinks);
            window.Closed += (sender, args) => CloseUp?.Invoke(this, EventArgs.Empty);
            location = p;
            window.Show(p);
            Popup?.Invoke(this, EventArgs.Empty);
        }

        internal virtual ContextMenuStrip CreateWindow()
        {
            return new ContextMenuStrip();
        }

        internal void HidePopup()
        {
            if (Visible)
                window.Close();
        }

        // Shows the last menu again where it was, without the popup events.
        internal void ShowAgain()
        {
            if (window != null && !window.Visible)
                window.Show(location);
        }
    }

    public class PopupMenu : PopupMenuBase, ISupportInitialize
    {
        public PopupMenu(IContainer container)
        {
            container.Add(this);
        }

        public ItemList<LinkPersistInfo> LinksPersistInfo { get; } = new ItemList<LinkPersistInfo>();

        void ISupportInitialize.BeginInit()
        {
        }

        void ISupportInitialize.EndInit()
        {
            LinkPersistInfo.Load(LinksPersistInfo, ItemLinks);
        }
    }
}
