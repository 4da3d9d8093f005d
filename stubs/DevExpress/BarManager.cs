// Stand-in for DevExpress: DevExpress.XtraBars BarManager, Bar and BarDockControl: bars docked in their form as tool strips, layout kept in the registry.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using DevExpress.Utils;
using Microsoft.Win32;

namespace DevExpress.XtraBars
{
    public enum BarDockStyle
    {
        Left,
        Top,
        Right,
        Bottom
    }

    [Flags]
    public enum BarCanDockStyle
    {
        Left = 1,
        Top = 2,
        Right = 4,
        Bottom = 8
    }

    /// <summary>
    /// Holds the items, bars and dock controls of a form. Bars show in the dock control of their dock side; with
    /// AutoSaveInRegistry the links a user took off a bar and its dock side are kept under RegistryPath, read when
    /// the form loads and written when it closes or the user changes them. Item shortcuts work on the form.
    /// </summary>
    public class BarManager : Component, ISupportInitialize, IBarItemsOwner
    {
        private Control form;

        private BarManager()
        {
            Bars = new ItemList<Bar>(bar => bar.Manager = this);
            Items = new ItemList<BarItem>(item => item.Owner = this);
        }

        public BarManager(IContainer container)
            : this()
        {
            container.Add(this);
        }

        public bool AutoSaveInRegistry { get; set; }

        public ItemList<Bar> Bars { get; }

        public ItemList<BarDockControl> DockControls { get; } = new ItemList<BarDockControl>();

        public Control Form
        {
            get { return form; }
            set
            {
                form = value;
                if (form is Form owner)
                {
                    owner.Load += (sender, e) => RestoreLayout();
                    owner.FormClosing += (sender, e) => SaveLayout();
                    owner.KeyPreview = true;
                    owner.KeyDown += Form_KeyDown;
                }
            }
        }

        public ImageList Images { get; set; }

        /// <summary>
        /// True while a bar's customization menu is open.
        /// </summary>
        public bool IsCustomizing { get; internal set; }

        public ItemList<BarItem> Items { get; }

        public ImageList LargeImages { get; set; }

        public int MaxItemId { get; set; }

        public string RegistryPath { get; set; }

        internal bool Initialized { get; private set; }

        public void HideCustomization()
        {
            foreach (var bar in Bars)
                bar.CloseCustomization();
        }

        void ISupportInitialize.BeginInit()
        {
        }

        void ISupportInitialize.EndInit()
        {
            foreach (var item in Items.OfType<BarSubItem>())
                item.LoadLinks();
            Initialized = true;
            foreach (var bar in Bars)
                bar.Load();
        }

        internal BarDockControl DockControlFor(BarDockStyle dockStyle)
        {
            var dock = dockStyle == BarDockStyle.Left ? DockStyle.Left
                : dockStyle == BarDockStyle.Top ? DockStyle.Top
                : dockStyle == BarDockStyle.Right ? DockStyle.Right : DockStyle.Bottom;
            return DockControls.FirstOrDefault(control => control.Dock == dock);
        }

        internal void SaveLayout()
        {
            if (!AutoSaveInRegistry || string.IsNullOrEmpty(RegistryPath))
                return;
            foreach (var bar in Bars)
            {
                var key = RegistryPath + "\\" + bar.BarName;
                Registry.SetValue(key, "DockStyle", bar.DockStyle.ToString());
                Registry.SetValue(key, "HiddenLinks", string.Join(",", bar.ItemLinks.Where(link => !link.Visible).Select(link => link.Item.Name)));
            }
        }

        private void RestoreLayout()
        {
            if (!AutoSaveInRegistry || string.IsNullOrEmpty(RegistryPath))
                return;
            foreach (var bar in Bars)
            {
                var key = RegistryPath + "\\" + bar.BarName;
                var hidden = Registry.GetValue(key, "HiddenLinks", null) as string;
                if (hidden == null)
                    continue;
                var names = hidden.Split(',');
                foreach (var link in bar.ItemLinks)
                    link.Visible = !names.Contains(link.Item.Name);
                BarDockStyle dockStyle;
                if (Enum.TryParse(Registry.GetValue(key, "DockStyle", "") as string, out dockStyle))
                    bar.DockStyle = dockStyle;
                bar.Build();
            }
        }

        // An item's shortcut opens it in a shown bar, or else clicks it.
        private void Form_KeyDown(object sender, KeyEventArgs e)
        {
            var item = Items.FirstOrDefault(candidate => candidate.ItemShortcut != null && candidate.ItemShortcut.Key == e.KeyData);
            if (item == null || !item.Enabled)
                return;
            e.Handled = true;
            var view = Bars.Select(bar => bar.FindView(item)).FirstOrDefault(found => found != null);
            if (view is ToolStripDropDownItem dropDown)
                dropDown.ShowDropDown();
            else
                item.PerformClick();
        }
    }

    public class BarOptions
    {
        private readonly Bar bar;
        private bool allowQuickCustomization = true;
        private bool multiLine;

        internal BarOptions(Bar bar)
        {
            this.bar = bar;
        }

        /// <summary>
        /// Shows a menu at the bar's end in which the user takes links off the bar or puts them back.
        /// </summary>
        public bool AllowQuickCustomization
        {
            get { return allowQuickCustomization; }
            set { allowQuickCustomization = value; bar.Build(); }
        }

        public bool DisableClose { get; set; }

        public bool DrawDragBorder { get; set; } = true;

        /// <summary>
        /// Lets a horizontal bar wrap its links onto more rows.
        /// </summary>
        public bool MultiLine
        {
            get { return multiLine; }
            set { multiLine = value; bar.Build(); }
        }
    }

    /// <summary>
    /// A bar of item links, shown as a tool strip in its manager's dock control of its dock side.
    /// </summary>
    public class Bar
    {
        private BarDockStyle dockStyle = BarDockStyle.Top;
        private BarDockStyle designDockStyle;
        private bool visible = true;
        private ToolStrip strip;
        private ToolStripDropDownButton customizeButton;
        private bool layoutChanged;

        internal BarManager Manager;

        public Bar()
        {
            OptionsBar = new BarOptions(this);
        }

        public StateAppearances BarAppearance { get; } = new StateAppearances();

        public int BarItemHorzIndent { get; set; }

        public string BarName { get; set; }

        public BarCanDockStyle CanDockStyle { get; set; }

        public int DockCol { get; set; }

        public int DockRow { get; set; }

        public BarDockStyle DockStyle
        {
            get { return dockStyle; }
            set { dockStyle = value; Build(); }
        }

        public Point FloatLocation { get; set; }

        public ItemList<LinkPersistInfo> LinksPersistInfo { get; } = new ItemList<LinkPersistInfo>();

        public int Offset { get; set; }

        public BarOptions OptionsBar { get; }

        public string Text { get; set; }

        public bool Visible
        {
            get { return visible; }
            set { visible = value; Build(); }
        }

        internal BarItemLinkCollection ItemLinks { get; } = new BarItemLinkCollection();

        /// <summary>
        /// Puts the bar back as the designer laid it out: its links all shown, its dock side.
        /// </summary>
        public void Reset()
        {
            ItemLinks.Clear();
            LinkPersistInfo.Load(LinksPersistInfo, ItemLinks);
            dockStyle = designDockStyle;
            Build();
            Manager?.SaveLayout();
        }

        internal void Load()
        {
            LinkPersistInfo.Load(LinksPersistInfo, ItemLinks);
            designDockStyle = dockStyle;
            Build();
        }

        internal void CloseCustomization()
        {
            customizeButton?.HideDropDown();
        }

        internal ToolStripItem FindView(BarItem item)
        {
            if (strip == null || !visible)
                return null;
            return strip.Items.Cast<ToolStripItem>().FirstOrDefault(view => view.Tag == item);
        }

        // Lays the tool strip out again from the links and options and docks it.
        internal void Build()
        {
            if (Manager == null || !Manager.Initialized)
                return;
            // A bar draws its items in the default 8.25 pt font, not in the larger font of a tool strip.
            if (strip == null)
                strip = new ToolStrip { GripStyle = ToolStripGripStyle.Hidden, Font = Control.DefaultFont, Tag = this };

            strip.SuspendLayout();
            foreach (ToolStripItem old in strip.Items)
                if (old.Tag is BarItem oldItem)
                    oldItem.Changed -= Item_Changed;
            strip.Items.Clear();

            var vertical = dockStyle == BarDockStyle.Left || dockStyle == BarDockStyle.Right;
            strip.LayoutStyle = vertical ? ToolStripLayoutStyle.VerticalStackWithOverflow
                : OptionsBar.MultiLine ? ToolStripLayoutStyle.Flow : ToolStripLayoutStyle.HorizontalStackWithOverflow;
            strip.Dock = vertical ? System.Windows.Forms.DockStyle.Left : System.Windows.Forms.DockStyle.Top;
            if (BarAppearance.Normal.Options.UseBackColor)
                strip.BackColor = BarAppearance.Normal.BackColor;
            if (Manager.LargeImages != null)
                strip.ImageScalingSize = Manager.LargeImages.ImageSize;

            foreach (var link in ItemLinks)
            {
                if (!link.Visible || link.Item.Visibility == BarItemVisibility.Never)
                    continue;
                if (link.BeginGroup && strip.Items.Count > 0)
                    strip.Items.Add(new ToolStripSeparator());
                strip.Items.Add(BarViews.CreateBarButton(link.Item));
                link.Item.Changed += Item_Changed;
            }
            customizeButton = OptionsBar.AllowQuickCustomization ? CreateCustomizeButton() : null;
            if (customizeButton != null)
                strip.Items.Add(customizeButton);

            var dock = Manager.DockControlFor(dockStyle);
            // Docked again even on the same side, so that the new items are sized in the bar's font and images.
            var oldDock = strip.Parent as BarDockControl;
            oldDock?.Controls.Remove(strip);
            dock?.Controls.Add(strip);
            if (oldDock != dock)
                oldDock?.FitToBars();
            strip.Visible = visible;
            strip.ResumeLayout();
            dock?.FitToBars();
        }

        private void Item_Changed(object sender, EventArgs e)
        {
            foreach (ToolStripItem view in strip.Items)
                if (view.Tag == sender)
                    BarViews.Update(view, true);
            (strip.Parent as BarDockControl)?.FitToBars();
        }

        // The menu at the bar's end: one check a link, unchecking takes the link off the bar.
        private ToolStripDropDownButton CreateCustomizeButton()
        {
            var button = new ToolStripDropDownButton("\u00bb") { Alignment = ToolStripItemAlignment.Right, ShowDropDownArrow = false };
            foreach (var link in ItemLinks)
            {
                var menuItem = new ToolStripMenuItem(link.Item.Caption, link.Item.GetImage(false)) { Checked = link.Visible, CheckOnClick = true };
                var customized = link;
                menuItem.CheckedChanged += (sender, e) =>
                {
                    customized.Visible = menuItem.Checked;
                    layoutChanged = true;
                    // A toolkit that closes the menu before it toggles the check leaves no close to come.
                    if (!Manager.IsCustomizing)
                        ApplyCustomization();
                };
                button.DropDownItems.Add(menuItem);
            }
            button.DropDownOpened += (sender, e) => Manager.IsCustomizing = true;
            button.DropDownClosed += (sender, e) =>
            {
                Manager.IsCustomizing = false;
                ApplyCustomization();
            };
            return button;
        }

        // Once the menu is closed, saves the links the user changed and lays the bar out again.
        private void ApplyCustomization()
        {
            if (!layoutChanged)
                return;
            layoutChanged = false;
            Manager.SaveLayout();
            Build();
        }
    }

    /// <summary>
    /// The strip along one side of the form that holds the bars docked there; it is as high (or wide) as they are.
    /// </summary>
    public class BarDockControl : Panel
    {
        private bool fitting;

        public BarDockControl()
        {
            BackColor = Color.Transparent;
        }

        protected override void OnSizeChanged(EventArgs e)
        {
            base.OnSizeChanged(e);
            FitToBars();
        }

        internal void FitToBars()
        {
            if (fitting)
                return;
            fitting = true;
            var vertical = Dock == DockStyle.Left || Dock == DockStyle.Right;
            var extent = 0;
            foreach (Control control in Controls)
            {
                if (!(control.Tag is Bar bar) || !bar.Visible)
                    continue;
                var size = control.GetPreferredSize(vertical ? new Size(0, Height) : new Size(Width, 0));
                extent += vertical ? size.Width : size.Height;
            }
            if (vertical)
                Width = extent;
            else
                Height = extent;
            fitting = false;
        }
    }
}
